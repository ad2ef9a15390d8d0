' Stand-in placeholder: replaced by the stand-in for Office.
Namespace Global.StandIn
End Namespace
