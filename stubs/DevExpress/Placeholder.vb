' Stand-in placeholder: replaced by the stand-in for DevExpress.
Namespace Global.StandIn
End Namespace
