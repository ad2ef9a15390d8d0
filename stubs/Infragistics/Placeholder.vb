' Stand-in placeholder: replaced by the stand-in for Infragistics.
Namespace Global.StandIn
End Namespace
