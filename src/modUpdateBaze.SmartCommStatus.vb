' Adds a SmartComm flag to UdaljeneKonekcije and a SmartCommStatus column to four document tables,
' each only if missing, so the update can be rerun. All five statements reuse one command on the
' given connection and mTransaction.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Module modUpdateBaze


    Public Sub SmartCommStatus_1(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQLstring As String = ""

        ' CommandText is replaced before each execution, and every ALTER runs inside mTransaction.
        Dim myCommand As New SqlCommand("", myConnection, mTransaction)
        ' Zero disables the timeout, since adding a defaulted column to a large table can run
        ' long.
        myCommand.CommandTimeout = 0

        Try

            ' NOT NULL on an existing table needs the DEFAULT, which fills current rows with 0.
            SQLstring = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'SmartComm') " & _
                        " ALTER TABLE UdaljeneKonekcije ADD SmartComm bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = SQLstring
            myCommand.ExecuteNonQuery()

            ' Through the default, existing rows start with status 1.
            SQLstring = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'SmartCommStatus') " & _
                        " ALTER TABLE KalkulacijeG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = SQLstring
            myCommand.ExecuteNonQuery()

            SQLstring = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'SmartCommStatus') " & _
                        " ALTER TABLE PrimkeG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = SQLstring
            myCommand.ExecuteNonQuery()

            SQLstring = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MedjusklG' AND COLUMN_NAME = 'SmartCommStatus') " & _
                        " ALTER TABLE MedjusklG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = SQLstring
            myCommand.ExecuteNonQuery()

            SQLstring = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZapisnikG' AND COLUMN_NAME = 'SmartCommStatus') " & _
                        " ALTER TABLE ZapisnikG ADD SmartCommStatus int NOT NULL DEFAULT (1)"
            myCommand.CommandText = SQLstring
            myCommand.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

End Module
