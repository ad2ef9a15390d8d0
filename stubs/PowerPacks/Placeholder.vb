' Stand-in placeholder: replaced by the stand-in for PowerPacks.
Namespace Global.StandIn
End Namespace
