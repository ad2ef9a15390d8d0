' Stand-in placeholder: replaced by the stand-in for OpenNETCF.
Namespace Global.StandIn
End Namespace
