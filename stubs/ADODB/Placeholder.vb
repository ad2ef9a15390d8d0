' Stand-in placeholder: replaced by the stand-in for ADODB.
Namespace Global.StandIn
End Namespace
