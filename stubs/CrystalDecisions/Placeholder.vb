' Stand-in placeholder: replaced by the stand-in for CrystalDecisions.
Namespace Global.StandIn
End Namespace
