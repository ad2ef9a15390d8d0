Partial Public Class frmPonuda

    ' The transaction of the save in progress (btnSpremi): one for a new header, one for the item.
    Private myTrans As SqlClient.SqlTransaction

End Class
