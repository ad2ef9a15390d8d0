' Stand-in placeholder: replaced by the stand-in for SqlServerCe.
Namespace Global.StandIn
End Namespace
