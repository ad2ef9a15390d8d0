' Stand-in placeholder: replaced by the stand-in for Chilkat.
Namespace Global.StandIn
End Namespace
