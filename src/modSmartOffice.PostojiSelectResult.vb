' Query helpers for the shared SQL Server connection `myConnection`, plus a small status form.
' Three reader paths turn SQL text or a stored procedure into a DataTable or DataSet, and all of
' them return Nothing on failure. `SelectResult` and `SelectFromSP` run on `myConnection` or a
' caller-supplied connection. `SelectResultNew` can join `mTransaction`. The `...Thread` variants
' open a private connection from the same connection string, so they never change the shared
' connection's state. The `Postoji...`, `PDV...`, `PP...` and `Ambalaza` lookups build on these
' readers and turn a missing row or any failure into False, 0 or an empty string.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports Microsoft.Win32
Imports System.IO.Ports
Imports SmartDBUpgrade
Imports System.Transactions
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Security
Imports System.ServiceModel.Channels
Imports DevExpress.XtraEditors
Imports System.Runtime.InteropServices
Imports SmartSRVHotelsService
Imports SmartOffice.SmartOFFICEUtils
Imports HttpHelper.ServiceModels.Enumerations
Imports HttpHelper.ServiceModels.Responses
Imports HttpHelper.ServiceModels.Requests
Partial Module modSmartOffice

    ''' <summary>
    ''' Opens the shared connection and ignores every exception, including the one thrown when it is
    ''' already open. Callers must check `myConnection.State` themselves.
    ''' </summary>
    Sub Connect()
        Try
            myConnection.Open()
        Catch ex As Exception

        End Try
    End Sub
    Public Function PostojiMT() As Boolean
        Dim tmpDataTable As DataTable
        Try
            ' COUNT always yields exactly one row, so Rows(0) exists whenever the query succeeds.
            ' If SelectResult returns Nothing, the access throws and the Catch shows the message.
            tmpDataTable = SelectResult("Select count(MT)as MT from MT")
            If tmpDataTable.Rows(0)(0) = 0 Then
                PostojiMT = False
            Else
                PostojiMT = True
            End If
            tmpDataTable = Nothing
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6128, "Greška pri učitavanju Mjesta troška"), ml_string(6129, "Provjera da li postoje mjesta troška"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        ' On failure the function variable keeps its default of False, so an error reads the same
        ' as an empty table.
        Return PostojiMT
    End Function
    Public Function PostojiKasa(ByVal MT As Long) As Boolean
        Dim tmpDataTable As DataTable
        Try
            ' Counts only the Brivovik rows belonging to the given MT, so True means that MT has
            ' at least one.
            tmpDataTable = SelectResult("Select count(BrBrivovik)as BrBrivovik from Brivovik where MT = " & MT)
            If tmpDataTable.Rows(0)(0) = 0 Then
                PostojiKasa = False
            Else
                PostojiKasa = True
            End If
            tmpDataTable = Nothing
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6130, "Greška pri učitavanju Kasa"), ml_string(6131, "Provjera da li postoje brivovik"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return PostojiKasa
    End Function
    Public Function PostojiOper() As Boolean
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResult("Select count(ID)as Oper from Operateri")
            If tmpDataTable.Rows(0)(0) = 0 Then
                PostojiOper = False
            Else
                PostojiOper = True
            End If
            tmpDataTable = Nothing
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6132, "Greška pri učitavanju operatora"), ml_string(6133, "Provjera da li postoje operatori"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return PostojiOper
    End Function
    Public Function PostojiOdjel() As Boolean
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResult("Select count(ID)as Odjel from Odjeli")
            If tmpDataTable.Rows(0)(0) = 0 Then
                PostojiOdjel = False
            Else
                PostojiOdjel = True
            End If
            tmpDataTable = Nothing
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6134, "Greška pri učitavanju odjela"), ml_string(6135, "Provjera da li postoje odjeli"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return PostojiOdjel
    End Function
    Public Function PostojiJMJ() As Boolean
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResult("Select count(IDJMJ)as JMJ from JMJ")
            If tmpDataTable.Rows(0)(0) = 0 Then
                PostojiJMJ = False
            Else
                PostojiJMJ = True
            End If
            tmpDataTable = Nothing
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6136, "Greška pri učitavanju jediničnih mjera"), ml_string(6137, "Provjera da li postoje jedinične mjere"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return PostojiJMJ
    End Function
    ''' <summary>
    ''' Unlike the other existence checks, failure here is silent and simply yields False.
    ''' </summary>
    Public Function PostojiPDV() As Boolean
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResult("Select count(ID)as ID from PoreziPDV")
            If tmpDataTable.Rows(0)(0) = 0 Then
                PostojiPDV = False
            Else
                PostojiPDV = True
            End If
            tmpDataTable = Nothing
        Catch ex As Exception

        End Try
        Return PostojiPDV
    End Function
    ''' <summary>
    ''' With Dostava True the Porez2 column is aliased as Porez, so column 0 is read the same way in
    ''' both branches. It runs on its own connection through SelectResultThread.
    ''' </summary>
    Public Function PDVID(ByVal mIDArtikla As Long, Optional ByVal Dostava As Boolean = False) As Int32
        Dim tmpDataTable As DataTable
        Try
            If Not Dostava Then
                tmpDataTable = SelectResultThread("Select Porez from Artikli where ID = " & mIDArtikla)
            Else
                tmpDataTable = SelectResultThread("Select Porez2 as Porez from Artikli where ID = " & mIDArtikla)
            End If

            ' An unknown article makes Rows(0) throw, and the Catch returns 0. A NULL tax column
            ' fails conversion and also ends as 0.
            PDVID = tmpDataTable.Rows(0)(0)
            tmpDataTable = Nothing
        Catch ex As Exception
            PDVID = 0
        End Try
        Return PDVID
    End Function
    Public Function PDVIDIzStope(ByVal mStopa As Decimal) As Integer
        Dim tmpDT As DataTable
        Try
            ' The rate is formatted with the invariant culture so the SQL literal always uses a
            ' dot. For example, 25.5 becomes "25.5", whereas a comma-decimal culture would produce
            ' "25,5" and break the WHERE clause.
            tmpDT = SelectResult("Select ID from PoreziPDV where Stopa = " & mStopa.ToString(System.Globalization.CultureInfo.InvariantCulture))
            ' Returns the ID of the first returned row when several rates match. If none match,
            ' the exception path returns 0.
            Return tmpDT.Rows(0)("ID")
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function PPID(ByVal mIDArtikla As Long) As Int32
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResult("Select PP from Artikli where ID = " & mIDArtikla)
            PPID = tmpDataTable.Rows(0)(0)
            tmpDataTable = Nothing
        Catch ex As Exception
            PPID = 0
        End Try
        Return PPID
    End Function
    ''' <summary>
    ''' Looks up the rate for a PP ID in one MT, so the same PP can carry a different rate per MT. A
    ''' missing pair returns 0.
    ''' </summary>
    Public Function PPStopa(ByVal mPPID As Long, mMT As Long) As Decimal
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResultThread("Select Stopa from MTPP where PPID = " & mPPID & " and MT=" & mMT)
            PPStopa = tmpDataTable.Rows(0)(0)
            tmpDataTable = Nothing
        Catch ex As Exception
            PPStopa = 0
        End Try
        Return PPStopa
    End Function
    Public Function PDVStopa(ByVal mIDPoreza As Long) As Decimal
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResultThread("Select Stopa from PoreziPDV where ID = " & mIDPoreza)
            PDVStopa = tmpDataTable.Rows(0)(0)
            tmpDataTable = Nothing
        Catch ex As Exception
            PDVStopa = 0
        End Try
        Return PDVStopa
    End Function
    Public Function PDVNaziv(ByVal mIDPoreza As Long) As String
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResultThread("Select Naziv from PoreziPDV where ID = " & mIDPoreza)
            PDVNaziv = tmpDataTable.Rows(0)(0)
            tmpDataTable = Nothing
        Catch ex As Exception
            PDVNaziv = ""
        End Try
        Return PDVNaziv
    End Function
    Public Function Ambalaza(mIDArtikla As Long) As Decimal
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResultThread("Select Ambalaza from Artikli where ID = " & mIDArtikla)
            ' A missing article returns 0 through the row-count check. A NULL Ambalaza value fails
            ' conversion and returns 0 through the Catch.
            If tmpDataTable.Rows.Count > 0 Then
                Return tmpDataTable.Rows(0)("Ambalaza")
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Extracts the tax already contained in a gross amount. For example, Stopa 25 and Stavka 125
    ''' give 125 - 125 / 1.25 = 25. Stopa -100 divides by zero, and the Catch returns 0.
    ''' </summary>
    Public Function IznosPoreza(ByVal Stopa As Decimal, ByVal Stavka As Decimal) As Decimal
        Try
            Return Stavka - (Stavka / (1 + (Stopa / 100)))
        Catch ex As Exception
            IznosPoreza = 0
        End Try
    End Function
    ''' <summary>
    ''' Uses the same tax-inclusive formula as IznosPoreza.
    ''' </summary>
    Public Function IznosPorezaPP(ByVal Stopa As Decimal, ByVal Stavka As Decimal) As Decimal
        Try
            Return Stavka - (Stavka / (1 + (Stopa / 100)))
        Catch ex As Exception
            IznosPorezaPP = 0
        End Try
    End Function
    Public Function PostojiPP() As Boolean
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResult("Select count(ID)as ID from PoreziPP")
            If tmpDataTable.Rows(0)(0) = 0 Then
                PostojiPP = False
            Else
                PostojiPP = True
            End If
            tmpDataTable = Nothing
        Catch ex As Exception

        End Try
        Return PostojiPP
    End Function
    Public Function PostojeVrstePlacanja() As Boolean
        Dim tmpDataTable As DataTable
        Try
            tmpDataTable = SelectResult("Select count(ID)as ID from VrstePlacanja")
            If tmpDataTable.Rows(0)(0) = 0 Then
                PostojeVrstePlacanja = False
            Else
                PostojeVrstePlacanja = True
            End If
            tmpDataTable = Nothing
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6138, "Greška pri učitavanju vrsta plaćanja"), ml_string(6139, "Provjera da li postoje vrste plaćanja"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        Return PostojeVrstePlacanja
    End Function
    Public Function VrstaPlacanjaSeFiskalizira(mIDPlacanja As Long) As Boolean
        Dim tmpDT As DataTable = Nothing
        Try
            tmpDT = SelectResult("Select SlanjeUPU,Vrsta from VrstePlacanja where ID=" & mIDPlacanja)
            ' Vrsta 0 or 1 always counts as fiscalised, whatever SlanjeUPU holds. Any other Vrsta
            ' defers to the SlanjeUPU flag. An unknown ID fails on Rows(0) and returns False from
            ' the Catch.
            If tmpDT.Rows(0)("Vrsta") = 0 Or tmpDT.Rows(0)("Vrsta") = 1 Then
                Return True
            Else
                If tmpDT.Rows.Count > 0 Then
                    Return tmpDT.Rows(0)("SlanjeUPU")
                Else
                    Return False
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs a query either on the shared connection or, with Use_New_Connection, on a fresh
    ''' connection that is opened and closed here.
    ''' </summary>
    Public Function SelectResultNew(ByVal SQL_Query As String, Optional ByVal Use_New_Connection As Boolean = False) As DataTable
        Dim tmpC As SqlConnection = myConnection
        If Use_New_Connection Then
            ' Appends an App name to the connection string. This changes the string, so these
            ' connections also pool separately from myConnection.
            tmpC = New SqlConnection(myConnection.ConnectionString & ";App=SmartOFFICENewThread;")
        End If
        Dim tmpCommand As New SqlCommand(SQL_Query, tmpC)
        ' A command on a connection with a pending local transaction must be given that
        ' transaction, or ADO.NET refuses to execute it. A fresh connection has no transaction, so
        ' none is assigned there.
        If Not IsNothing(mTransaction) AndAlso Not Use_New_Connection Then tmpCommand.Transaction = mTransaction
        Dim tmpdt As New DataTable
        Dim myreader As SqlDataReader = Nothing
        Try
            If Use_New_Connection Then tmpC.Open()
            Using myreader
                myreader = tmpCommand.ExecuteReader
                tmpdt.Load(myreader)
            End Using
            ' The reader is disposed explicitly after the Using block, on both the success and the
            ' failure path.
            If Not myreader Is Nothing Then myreader.Dispose()
            If Use_New_Connection Then tmpC.Close()
            Return tmpdt
        Catch ex As Exception
            If Not myreader Is Nothing Then myreader.Dispose()
            If Use_New_Connection Then tmpC.Close()
            ' Failure is reported only as Nothing. Callers must test for it before touching Rows.
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' With no mConn the query runs on myConnection as it stands, with no open, close or
    ''' transaction handling here. A supplied mConn is opened if needed and, by default, closed
    ''' afterwards.
    ''' </summary>
    Public Function SelectResult(ByVal SQL_Query As String, Optional ByVal mConn As SqlConnection = Nothing, Optional ByVal ClosemConn As Boolean = True) As DataTable
        Dim tmpCmd As New SqlCommand
        Dim tmpDatareader As SqlDataReader = Nothing
        Try
            ' SelectResultDT is module-level state replaced on every call. Earlier callers keep
            ' their own reference, but the field always points to the newest result.
            SelectResultDT = Nothing
            SelectResultDT = New DataTable
            If IsNothing(mConn) Then
                tmpCmd.Connection = myConnection
            Else
                If mConn.State <> ConnectionState.Open Then
                    ' If a supplied connection cannot be opened, an error box is shown and Nothing
                    ' is returned before any command is built.
                    If Not clsTrySQLConnect.QuickOpen(mConn, 5) Then
                        poruka_radim(True, "", "")
                        DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3810, "NE MOGU SE SPOJITI NA BAZU PODATAKA"), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return Nothing
                    End If
                End If
                tmpCmd.Connection = mConn
            End If
            tmpCmd.CommandText = SQL_Query
            ' A timeout of 0 lets the query run without any time limit. The other readers in this
            ' module use the same setting.
            tmpCmd.CommandTimeout = 0
            tmpDatareader = tmpCmd.ExecuteReader
            SelectResultDT.Load(tmpDatareader)
            tmpDatareader.Close()
            tmpDatareader = Nothing
            tmpCmd.Dispose()
            tmpCmd = Nothing
            ' Pass ClosemConn False to keep a supplied connection open for further calls. `And`
            ' evaluates both sides, which is harmless here.
            If Not IsNothing(mConn) And ClosemConn Then
                If mConn.State <> ConnectionState.Closed Then mConn.Close()
            End If
            Return SelectResultDT
        Catch ex As Exception
            If Not IsNothing(tmpDatareader) Then tmpDatareader.Close()
            ' On failure a supplied connection is closed even when ClosemConn was False, so
            ' callers reusing it must reopen it.
            If Not IsNothing(mConn) Then
                If mConn.State <> ConnectionState.Closed Then mConn.Close()
            End If
            tmpDatareader = Nothing
            tmpCmd.Dispose()
            tmpCmd = Nothing
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs a stored procedure and returns its first result set as a table named "mTable". arPar
    ''' may be Nothing when the procedure takes no parameters.
    ''' </summary>
    Public Function SelectFromSP(ByVal spname As String, ByVal arPar As SqlParameter(), Optional ByVal mSQLConn As SqlConnection = Nothing) As DataTable
        Dim tmpCmd As New SqlCommand
        Dim tmpDatareader As SqlDataReader = Nothing
        Dim tmpDataTableRet As DataTable
        Try
            tmpDataTableRet = New DataTable("mTable")

            If IsNothing(mSQLConn) Then
                tmpCmd.Connection = myConnection
            Else
                tmpCmd.Connection = mSQLConn
            End If


            tmpCmd.CommandText = spname
            tmpCmd.CommandType = CommandType.StoredProcedure
            If Not IsNothing(arPar) Then tmpCmd.Parameters.AddRange(arPar)

            tmpCmd.CommandTimeout = 0
            tmpDatareader = tmpCmd.ExecuteReader
            tmpDataTableRet.Load(tmpDatareader)
            tmpDatareader = Nothing
            ' Clearing the collection detaches the SqlParameter objects. A parameter already
            ' contained in another command's collection cannot be added to a new one, so this lets
            ' callers reuse the same array.
            tmpCmd.Parameters.Clear()
            tmpCmd.Dispose()
            Return tmpDataTableRet
        Catch ex As Exception
            Try
                If Not IsNothing(tmpDatareader) Then tmpDatareader.Close()
                tmpCmd.Parameters.Clear()
                tmpCmd.Dispose()
            Catch ex1 As Exception

            End Try

            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads every result set of a stored procedure into one DataSet, naming the tables in order
    ''' from mTables. Unlike SelectFromSP, arPar must not be Nothing, or AddRange throws and the
    ''' function returns Nothing.
    ''' </summary>
    Public Function SelectDSFromSP(ByVal spname As String, ByVal arPar As SqlParameter(), ByVal mTables() As String, Optional ByVal mSQLConn As SqlConnection = Nothing) As DataSet
        Dim tmpCmd As New SqlCommand
        Dim tmpDatareader As SqlDataReader = Nothing
        Dim tmpDataSetRet As DataSet
        Try
            tmpDataSetRet = New DataSet

            If IsNothing(mSQLConn) Then
                tmpCmd.Connection = myConnection
            Else
                tmpCmd.Connection = mSQLConn
            End If

            tmpCmd.CommandText = spname
            tmpCmd.CommandType = CommandType.StoredProcedure
            tmpCmd.Parameters.AddRange(arPar)
            tmpCmd.CommandTimeout = 0
            tmpDatareader = tmpCmd.ExecuteReader
            tmpDataSetRet.Load(tmpDatareader, LoadOption.PreserveChanges, mTables)
            tmpDatareader = Nothing
            tmpCmd.Parameters.Clear()
            tmpCmd.Dispose()
            Return tmpDataSetRet
        Catch ex As Exception
            Try
                If Not IsNothing(tmpDatareader) Then tmpDatareader.Close()
                tmpCmd.Parameters.Clear()
                tmpCmd.Dispose()
            Catch ex1 As Exception

            End Try

            Return Nothing
        End Try
    End Function
    Public Function SelectFromSPThread(ByVal spname As String, ByVal arPar As SqlParameter()) As DataTable
        ' Builds a private connection from the shared connection string, so this call never alters
        ' myConnection's state and runs outside mTransaction.
        Dim mSQLConn As New SqlConnection(myConnection.ConnectionString)
        Dim tmpCmd As SqlCommand
        Dim tmpDatareader As SqlDataReader
        Dim tmpDataTableRet As DataTable
        Try
            tmpCmd = New SqlCommand
            tmpDataTableRet = New DataTable("mTable")

            If mSQLConn.State <> ConnectionState.Open Then mSQLConn.Open()
            tmpCmd.Connection = mSQLConn

            tmpCmd.CommandText = spname
            tmpCmd.CommandType = CommandType.StoredProcedure
            ' arPar must not be Nothing here. The parameters are cleared after a successful run so
            ' the array can be reused.
            tmpCmd.Parameters.AddRange(arPar)
            tmpCmd.CommandTimeout = 0
            tmpDatareader = tmpCmd.ExecuteReader
            tmpDataTableRet.Load(tmpDatareader)
            tmpDatareader = Nothing
            tmpCmd.Parameters.Clear()
            tmpCmd.Dispose()
            If mSQLConn.State <> ConnectionState.Closed Then mSQLConn.Close()
            Return tmpDataTableRet
        Catch ex As Exception
            ' The private connection is closed on both paths, so nothing stays open after the call
            ' returns.
            If mSQLConn.State <> ConnectionState.Closed Then mSQLConn.Close()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs ad-hoc SQL on a private connection opened and closed per call. The PDV, PP and Ambalaza
    ''' lookups use it so they do not depend on the shared connection being open.
    ''' </summary>
    Public Function SelectResultThread(ByVal SQL_Query As String) As DataTable
        Dim mSQLConn As New SqlConnection(myConnection.ConnectionString)
        Try
            Dim tmpCmd As New SqlCommand
            Dim tmpDatareader As SqlDataReader
            Dim tmpSelectResultDT As New DataTable
            mSQLConn.Open()
            tmpCmd.Connection = mSQLConn
            tmpCmd.CommandText = SQL_Query
            tmpCmd.CommandTimeout = 0
            tmpDatareader = tmpCmd.ExecuteReader
            tmpSelectResultDT.Load(tmpDatareader)
            tmpDatareader = Nothing
            ' The result is assigned to the function name, and the close that follows still runs
            ' before the function returns it.
            SelectResultThread = tmpSelectResultDT
            mSQLConn.Close()
        Catch ex As Exception
            mSQLConn.Close()
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Shows frmPoruka with the given text. DoEvents lets the form paint before the caller
    ''' continues with blocking work.
    ''' </summary>
    Public Sub Poruka(ByVal tekst As String)
        frmPoruka.lblPoruka.Text = tekst
        frmPoruka.Show()
        Application.DoEvents()
    End Sub
End Module
