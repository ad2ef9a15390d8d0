' Stand-in placeholder: replaced by the stand-in for ComInterop.
Namespace Global.StandIn
End Namespace
