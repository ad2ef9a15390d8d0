' Stand-in placeholder: replaced by the stand-in for SmartSRVConector.
Namespace Global.StandIn
End Namespace
