' Adds database-upgrade routines to modUpdateBaze and defines several small UI helper classes.
' Each routine sends one or more idempotent DDL or seed statements through a single SqlCommand
' bound to the given connection and the module's mTransaction, and an empty Catch discards any
' error so the caller's upgrade run continues. Two localizer subclasses replace selected
' DevExpress toolbar and message-box captions and fall back to the base text for every other id.
' cls_oib_validator computes and checks the eleventh check digit of an OIB. The remaining classes
' create and remove buttons or check boxes on a host container in last-in-first-out order, or
' recolour controls as they gain and lose focus.
Imports SmartOffice.modSmartOffice
Imports ADODB.Connection
Imports ADODB.Recordset
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.Localization
Imports System.Data.SqlClient
Imports System.Collections.Generic
Partial Module modUpdateBaze
    ''' <summary>
    ''' Leaves VanjskiInterface_Templ holding exactly the five templates with ids 1 to 5, then
    ''' deletes MT_VanjskiInterface rows that point to higher ids so no row refers to a template
    ''' that is gone. The steps share one Try, so an exception at any statement skips every later
    ''' step and nothing is reported.
    ''' </summary>
    Private Sub Admin_VanjskiInterface_Templ(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mSQL As String = ""
        ' The command takes part in mTransaction, so that transaction must belong to myConnection.
        ' With the default Nothing connection, the first ExecuteNonQuery throws and the empty
        ' Catch swallows it. A CommandTimeout of 0 removes the time limit.
        Dim cmd As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            ' TRUNCATE removes every row and resets the identity seed, so the explicit ids
            ' inserted below cannot collide with old rows.
            mSQL = "TRUNCATE TABLE dbo.VanjskiInterface_Templ"
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

            ' IDENTITY_INSERT has to be ON to write an explicit id_vi_templ. It is turned OFF in
            ' the same batch because SQL Server allows it on only one table per session at a time.
            mSQL = "SET IDENTITY_INSERT dbo.VanjskiInterface_Templ ON; INSERT INTO dbo.VanjskiInterface_Templ ( id_vi_templ,naziv_vi_templ , vrsta , smjer ,file_tip ) VALUES  ( 1,'RITAM' , 3 ,2 ,4 ) ;SET IDENTITY_INSERT dbo.VanjskiInterface_Templ OFF "
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

            mSQL = "SET IDENTITY_INSERT dbo.VanjskiInterface_Templ ON; INSERT INTO dbo.VanjskiInterface_Templ ( id_vi_templ,naziv_vi_templ , vrsta , smjer ,file_tip ) VALUES  ( 2,'JUPITER - UVOZ' , 1 ,1 ,0 ) ;SET IDENTITY_INSERT dbo.VanjskiInterface_Templ OFF "
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

            mSQL = "SET IDENTITY_INSERT dbo.VanjskiInterface_Templ ON; INSERT INTO dbo.VanjskiInterface_Templ ( id_vi_templ,naziv_vi_templ , vrsta , smjer ,file_tip ) VALUES  ( 3,'JUPITER - IZVOZ' , 1 ,1 ,0 ) ;SET IDENTITY_INSERT dbo.VanjskiInterface_Templ OFF "
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

            mSQL = "SET IDENTITY_INSERT dbo.VanjskiInterface_Templ ON; INSERT INTO dbo.VanjskiInterface_Templ ( id_vi_templ,naziv_vi_templ , vrsta , smjer ,file_tip ) VALUES  ( 4,'GI' , 1 ,1 ,0 ) ;SET IDENTITY_INSERT dbo.VanjskiInterface_Templ OFF "
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

            mSQL = "SET IDENTITY_INSERT dbo.VanjskiInterface_Templ ON; INSERT INTO dbo.VanjskiInterface_Templ ( id_vi_templ,naziv_vi_templ , vrsta , smjer ,file_tip ) VALUES  ( 5,'mStart' , 2 ,3 ,0 ) ;SET IDENTITY_INSERT dbo.VanjskiInterface_Templ OFF "
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

            ' Runs after the reseed. Any MT_VanjskiInterface row whose id_vi_templ is above the
            ' five seeded ids is deleted.
            mSQL = "DELETE FROM MT_VanjskiInterface WHERE id_vi_templ > 5"
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Creates DBGLAVNA with a single nvarchar(100) column only when INFORMATION_SCHEMA lists no
    ''' table of that name, and gives IDDB_GLAVNA an empty-string default.
    ''' </summary>
    Private Sub DBGlavna(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mSQL As String = ""
        Dim cmd As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            mSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'DBGLAVNA' ) CREATE TABLE [dbo].[DBGLAVNA]( [IDDB_GLAVNA] [nvarchar](100) NOT NULL ) ON [PRIMARY] ALTER TABLE [dbo].[DBGLAVNA] ADD  CONSTRAINT [DF_DBGLAVNA_IDDB_GLAVNA]  DEFAULT ('') FOR [IDDB_GLAVNA]"
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates Dozvole_dok_MT keyed on MT, so each MT has at most one row. Each of its seven bit
    ''' flags defaults to 0, so a row inserted with only MT has every permission flag off.
    ''' </summary>
    Private Sub Dozvole_Dok_MT(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mSQL As String = ""
        Dim cmd As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            mSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Dozvole_dok_MT' ) CREATE TABLE [dbo].[Dozvole_dok_MT]( [MT] [bigint] NOT NULL,  [UlDok] [bit] NOT NULL,  [IzlDok] [bit] NOT NULL, [KalkTrg] [bit] NOT NULL,[KalkPro] [bit] NOT NULL,[SyncIzvor_IzlDok] [bit] NOT NULL, [SyncUlDok] [bit] NOT NULL, [PrimkaKalkulacija] [bit] NOT NULL, CONSTRAINT [PK_Dozvole_dok_MT] PRIMARY KEY CLUSTERED ([MT] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY] ALTER TABLE [dbo].[Dozvole_dok_MT] ADD  CONSTRAINT [DF_Dozvole_dok_MT_UlDok]  DEFAULT ((0)) FOR [UlDok] ;ALTER TABLE [dbo].[Dozvole_dok_MT] ADD  CONSTRAINT [DF_Dozvole_dok_MT_IzlDok]  DEFAULT ((0)) FOR [IzlDok] ;ALTER TABLE [dbo].[Dozvole_dok_MT] ADD  CONSTRAINT [DF_Dozvole_dok_MT_KalkTrg]  DEFAULT ((0)) FOR [KalkTrg] ;ALTER TABLE [dbo].[Dozvole_dok_MT] ADD  CONSTRAINT [DF_Table_1_kalkPro]  DEFAULT ((0)) FOR [KalkPro] ;ALTER TABLE [dbo].[Dozvole_dok_MT] ADD  CONSTRAINT [DF_Dozvole_dok_MT_SyncIzvor_IzlDok]  DEFAULT ((0)) FOR [SyncIzvor_IzlDok] ;ALTER TABLE [dbo].[Dozvole_dok_MT] ADD  CONSTRAINT [DF_Dozvole_dok_MT_SyncUlDok]  DEFAULT ((0)) FOR [SyncUlDok] ;ALTER TABLE [dbo].[Dozvole_dok_MT] ADD  CONSTRAINT [DF_Dozvole_dok_MT_PrimkaKalkulacija]  DEFAULT ((0)) FOR [PrimkaKalkulacija]"
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each column is checked separately in INFORMATION_SCHEMA.COLUMNS, so rerunning adds only what
    ''' is absent. NOT NULL with DEFAULT 0 fills existing rows with 0. Both statements share one
    ''' Try, so a failure on MTGlavnaDB skips SmartCommRun.
    ''' </summary>
    Private Sub UdaljeneKonekcije_MTGlavnaDB(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mSQL As String = ""
        Dim cmd As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            mSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'MTGlavnaDB') ALTER TABLE UdaljeneKonekcije ADD MTGlavnaDB bit NOT NULL DEFAULT 0"
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()
            mSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'SmartCommRun') ALTER TABLE UdaljeneKonekcije ADD SmartCommRun bit NOT NULL DEFAULT 0"
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates the VI document header table with an identity key. MT, VrstaDok, BrojDok, DatumDok,
    ''' OriginalniBroj, IdPartner and OIBPartner get defaults. DatumPreuzimanja is NOT NULL with no
    ''' default, so every insert must supply it. SmartIDDok stays nullable.
    ''' </summary>
    Private Sub VI_dok_glava(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mSQL As String = ""
        Dim cmd As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            mSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VI_Dokument_glava' ) " & _
                   "CREATE TABLE [dbo].[VI_Dokument_glava]( " & _
                   "	[id_vi_dok_glava] [int] IDENTITY(1,1) NOT NULL, " & _
                   "	[MT] [bigint] NOT NULL, " & _
                   "	[VrstaDok] [nvarchar](20) NOT NULL, " & _
                   "	[BrojDok] [nvarchar](50) NOT NULL, " & _
                   "	[DatumDok] [datetime] NOT NULL, " & _
                   "	[OriginalniBroj] [nvarchar](50) NOT NULL, " & _
                   "	[IdPartner] [bigint] NOT NULL, " & _
                   "	[OIBPartner] [nvarchar](20) NOT NULL, " & _
                   "	[DatumPreuzimanja] [datetime] NOT NULL, " & _
                   "	[SmartIDDok] [bigint] NULL, " & _
                   " CONSTRAINT [PK_VI_Dokument_glava] PRIMARY KEY CLUSTERED " & _
                   "( " & _
                   "	[id_vi_dok_glava] ASC " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY]" & _
                   " ALTER TABLE [dbo].[VI_Dokument_glava] ADD  CONSTRAINT [DF_VI_Dokument_glava_MT]  DEFAULT ((0)) FOR [MT] ;" & _
                   "ALTER TABLE [dbo].[VI_Dokument_glava] ADD  CONSTRAINT [DF_VI_Dokument_glava_VrstaDok]  DEFAULT ('') FOR [VrstaDok] ;" & _
                   "ALTER TABLE [dbo].[VI_Dokument_glava] ADD  CONSTRAINT [DF_VI_Dokument_glava_BrojDok]  DEFAULT ('') FOR [BrojDok] ;" & _
                   "ALTER TABLE [dbo].[VI_Dokument_glava] ADD  CONSTRAINT [DF_VI_Dokument_glava_DatumDok]  DEFAULT ('1900-01-01') FOR [DatumDok] ;" & _
                   "ALTER TABLE [dbo].[VI_Dokument_glava] ADD  CONSTRAINT [DF_VI_Dokument_glava_OriginalniBroj]  DEFAULT ('') FOR [OriginalniBroj] ;" & _
                   "ALTER TABLE [dbo].[VI_Dokument_glava] ADD  CONSTRAINT [DF_VI_Dokument_glava_IdPartner]  DEFAULT ((0)) FOR [IdPartner] ;" & _
                   "ALTER TABLE [dbo].[VI_Dokument_glava] ADD  CONSTRAINT [DF_VI_Dokument_glava_OIBPartner]  DEFAULT ('') FOR [OIBPartner] ;"


            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates the VI document line table. id_vi_dok_glava holds the header's identity value, but
    ''' no foreign key is declared, so the link is kept only by the inserting code. No defaults are
    ''' added, so id_artikladob and kolicina must be given on insert, while the price, discount and
    ''' NC columns may be NULL.
    ''' </summary>
    Private Sub VI_dok_stavke(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mSQL As String = ""
        Dim cmd As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            mSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VI_Dokument_stavke' ) " & _
                   "CREATE TABLE [dbo].[VI_dokument_stavke]( " & _
                   "	[id_vi_dok_stavke] [int] IDENTITY(1,1) NOT NULL, " & _
                   "	[id_vi_dok_glava] [int] NOT NULL, " & _
                   "	[idartikla] [bigint] NULL, " & _
                   "	[id_artikladob] [nvarchar](50) NOT NULL, " & _
                   "	[naziv_artikladob] [nvarchar](250) NULL, " & _
                   "	[kolicina] [decimal](18, 4) NOT NULL, " & _
                   "	[Fakturna_cijena] [decimal](18, 2) NULL, " & _
                   "	[RabatP] [decimal](18, 2) NULL, " & _
                   "	[NC] [decimal](18, 4) NULL, " & _
                   " CONSTRAINT [PK_VI_dokument_stavke] PRIMARY KEY CLUSTERED " & _
                   "( " & _
                   "	[id_vi_dok_stavke] ASC " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY] "


            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds ZadnjaPromjena with one row per MT, then adds DatumDo and ZavrsenoAzuriranje. Each
    ''' step has its own Try, so the column additions still run when the create step throws.
    ''' </summary>
    Private Sub ZadnjaPromjena(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mSQL As String = ""
        Dim cmd As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            mSQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'ZadnjaPromjena' ) " & _
                   "CREATE TABLE [dbo].[ZadnjaPromjena]( " & _
                   "	[MT] [bigint] NOT NULL,  " & _
                   "	[datum] [datetime] NOT NULL,  " & _
                    " CONSTRAINT [PK_ZadnjaPromjena] PRIMARY KEY CLUSTERED " & _
                   "( " & _
                   "	[MT] ASC " & _
                   ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY] "


            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        ' A new row that omits DatumDo gets 1900-01-01 midnight. Existing rows receive the same
        ' value when the column is added.
        Try
            mSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZadnjaPromjena' AND COLUMN_NAME = 'DatumDo') ALTER TABLE ZadnjaPromjena ADD DatumDo datetime NOT NULL DEFAULT '1900-01-01 00:00:00'"
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try
            ' ZavrsenoAzuriranje is an int defaulting to 0, and existing rows are filled with 0
            ' when the column is added.
            mSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZadnjaPromjena' AND COLUMN_NAME = 'ZavrsenoAzuriranje') ALTER TABLE ZadnjaPromjena ADD ZavrsenoAzuriranje int NOT NULL DEFAULT 0"
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds IsTemplate and template_naziv to Orderman. Existing rows become IsTemplate = 0 with an
    ''' empty template_naziv, so old orders do not show up as templates.
    ''' </summary>
    Private Sub OrdermanTemplates(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim mSQL As String = ""
        Dim cmd As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try

            mSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Orderman' AND COLUMN_NAME = 'IsTemplate') ALTER TABLE Orderman ADD IsTemplate bit NOT NULL DEFAULT 0 "
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()
            mSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Orderman' AND COLUMN_NAME = 'template_naziv') ALTER TABLE Orderman ADD template_naziv nvarchar(50) NOT NULL DEFAULT '' "
            cmd.CommandText = mSQL : cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

End Module
''' <summary>
''' Replaces selected DevExpress bar and ribbon captions, matching on the numeric value of the
''' BarString id. Any value not listed returns the base localizer's text. Some ids share a caption,
''' for example 63 and 67, 64 and 68, and 65 and 66.
''' </summary>
Public Class cls_dev_localizer
    Inherits BarResLocalizer
    Public Overrides Function GetLocalizedString(ByVal id As DevExpress.XtraBars.Localization.BarString) As String
        ' Debug.WriteLine calls are compiled only into debug builds. There it prints every
        ' requested id with its base text, including ids that fall through to Case Else.
        Debug.WriteLine(String.Concat(id, ":", MyBase.GetLocalizedString(id)))
        Select Case id
            Case 20
                Return "Postavi alatnu traku iznad"
            Case 21
                Return "Postavi alatnu traku ispod"
            Case 22
                Return "Dodaj na brzi prikaz"
            Case 23
                Return "Minimiziraj alatnu traku"
            Case 24
                Return "Ukloni s alatne trake"
            Case 25
                Return "Sve grupe"
            Case 26
                Return "Ništa"
            Case 52
                Return "Uredi alatnu traku"
            Case 56
                Return "Svi tabovi"
            Case 57
                Return "Sve naredbe"
            Case 58
                Return "Brauch"
            Case 59
                Return "Ponovo postavi postavke odabranog Taba"
            Case 60
                Return "Ponovo postavi sve"
            Case 61
                Return "Uvezi postavke"
            Case 62
                Return "Izvezi postavke"
            Case 63
                Return "Novi Tab"
            Case 64
                Return "Nova Grupa"
            Case 65
                Return "Nova Kategorija"
            Case 66
                Return "Nova Kategorija"
            Case 67
                Return "Novi Tab"
            Case 68
                Return "Nova Grupa"
            Case 69
                Return "Preimenuj"
            Case 70
                Return "Ukloni"
            Case 71
                Return "Dodaj"
            Case 72
                Return "Pomakni dolje"
            Case 73
                Return "Pomakni gore"
            Case Else
                Return MyBase.GetLocalizedString(id)
        End Select
    End Function
End Class




''' <summary>
''' Supplies captions for the six XtraMessageBox buttons checked below, and every other StringId
''' returns the base text.
''' </summary>
Public Class MsgBoxLocalizer
    Inherits Localizer
    Public Overrides Function GetLocalizedString(ByVal id As StringId) As String
        If id = StringId.XtraMessageBoxYesButtonText Then Return "Da"
        If id = StringId.XtraMessageBoxNoButtonText Then Return "Ne"
        If id = StringId.XtraMessageBoxCancelButtonText Then Return "Odustani"
        If id = StringId.XtraMessageBoxIgnoreButtonText Then Return "Zanemari"
        If id = StringId.XtraMessageBoxOkButtonText Then Return "U redu"
        If id = StringId.XtraMessageBoxRetryButtonText Then Return "Ponovi"
        Return MyBase.GetLocalizedString(id)
    End Function
End Class
Public Class cls_oib_validator

    ''' <summary>
    ''' Returns True only for an 11-character string whose eleventh character equals the check digit
    ''' computed from the first ten. A Nothing argument throws at the length check, because that
    ''' check sits outside the Try.
    ''' </summary>
    Public Shared Function OIB_Validacija(ByVal oib As String) As Boolean

        If oib.Length() <> 11 Then Return False

        Try
            'Provjera Control digit
            Dim cd As Char
            cd = Oib_get_CD(oib)

            ' Oib_get_CD returns X when one of the first ten characters is not a digit. The length
            ' is already known to be 11 at this point.
            If cd = "X"c Then
                Return False
            End If


            ' Compares characters, so a non-digit in position 11 simply fails the comparison.
            If (cd = oib(10)) Then
                Return True
            End If
            Return False
        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Accepts a 10- or 11-character string and uses only the first ten characters. Any other
    ''' length, or a non-digit among those ten, yields X. Trace for 0000000000: puta goes 10, 9, 7,
    ''' 3, 6, 1, 2, 4, 8, 5, 10, so tmp = 11 - 10 = 1 and the result is 1, meaning 00000000001
    ''' validates.
    ''' </summary>
    Public Shared Function Oib_get_CD(ByVal oib As String) As Char

        'Input OIB
        'Output Control digit

        Dim cd As Char

        Dim tmp, puta, z As Integer

        If Not (oib.Length() = 10) Then
            If (Len(oib) <> 11) Then Return "X"c
        End If

        ' Starting puta at 10 makes the first step behave as if the running remainder were 0.
        puta = 10
        For z = 0 To 9
            cd = oib(z)
            If (Not Char.IsDigit(cd)) Then Return "X"c
            tmp = (Convert.ToInt32(cd) - 48)
            puta = puta + tmp

            ' After adding the digit, puta stays in 1 to 10, with 10 standing for a remainder of
            ' 0. Doubling gives an even value from 2 to 20, and subtracting 11 from anything above
            ' 10 brings it back to 1 to 10 (12 becomes 1, 20 becomes 9).
            If puta > 10 Then puta = puta - 10
            puta = puta * 2
            If puta > 10 Then puta = puta - 11
        Next


        ' puta is 1 to 10 here, so tmp is 1 to 10. The value 10 maps to 0, which keeps the check
        ' digit a single decimal digit.
        tmp = 11 - (puta Mod 11)
        If tmp = 10 Then tmp = 0

        ' Adding 48 turns the value 0 to 9 back into the character code of 0 to 9.
        cd = Convert.ToChar(tmp + 48)
        Return cd

    End Function
End Class
#Region "COMBO BOX - fiksirani omjer"
''' <summary>
''' Creates buttons on a form and keeps them in creation order, so Remove always takes off the
''' newest one. In AddNewButton, X sets Top and Y sets Left, the reverse of clsArrayTM, so callers
''' pass the vertical position first.
''' </summary>
Public Class clsArray
    Inherits CollectionBase

    Private ReadOnly HostForm As Form

    Public Function AddNewButton(ByVal X As Integer, ByVal Y As Integer, ByVal Height As Integer, ByVal Width As Integer, ByVal Tekst As String, ByVal Tag As Integer) As Button
        Dim NewButton As New Button
        ' Each button goes into both the list and the form's Controls, which lets Remove take it
        ' off both by the same last index.
        List.Add(NewButton)
        HostForm.Controls.Add(NewButton)
        NewButton.Top = X
        NewButton.Width = Width
        NewButton.Left = Y
        NewButton.Height = Height
        NewButton.Tag = Tag
        NewButton.Text = Tekst
        Return NewButton
    End Function

    Public Sub New(ByVal host As Form)
        HostForm = host
    End Sub

    ''' <summary>
    ''' Out-of-range indexes throw from the underlying CollectionBase list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Button
        Get
            Return CType(List.Item(Index), Button)
        End Get
    End Property

    ''' <summary>
    ''' Does nothing when the collection is empty. Otherwise it removes the last-added control from
    ''' the host's Controls and then drops it from the list, and the Item call must happen before
    ''' RemoveAt.
    ''' </summary>
    Public Sub Remove()
        If Count > 0 Then
            HostForm.Controls.Remove(Me.Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub

End Class
''' <summary>
''' Same last-in-first-out pattern for check boxes. New boxes keep default position, size and text,
''' so the caller places them after AddNewCheckBox returns.
''' </summary>
Public Class ArrayChk
    Inherits CollectionBase

    Private ReadOnly HostForm As Form

    Public Function AddNewCheckBox() As CheckBox
        Dim NewCheckBox As New CheckBox
        List.Add(NewCheckBox)
        HostForm.Controls.Add(NewCheckBox)
        Return NewCheckBox
    End Function

    Public Sub New(ByVal host As Form)
        HostForm = host
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As CheckBox
        Get
            Return CType(List.Item(Index), CheckBox)
        End Get
    End Property

    Public Sub Remove()
        If Count > 0 Then
            HostForm.Controls.Remove(Me.Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub

End Class
''' <summary>
''' Same button collection hosted in a GroupBox, but here X sets Left and Y sets Top.
''' </summary>
Public Class clsArrayTM
    Inherits CollectionBase

    Private ReadOnly HostForm As GroupBox

    Public Function AddNewButton(ByVal X As Integer, ByVal Y As Integer, ByVal Height As Integer, ByVal Width As Integer, ByVal Tekst As String, ByVal Tag As Integer) As Button
        Dim NewButton As New Button
        List.Add(NewButton)
        HostForm.Controls.Add(NewButton)
        NewButton.Top = Y
        NewButton.Width = Width
        NewButton.Left = X
        NewButton.Height = Height
        NewButton.Tag = Tag
        NewButton.Text = Tekst
        Return NewButton
    End Function

    Public Sub New(ByVal host As GroupBox)
        HostForm = host
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As Button
        Get
            Return CType(List.Item(Index), Button)
        End Get
    End Property

    Public Sub Remove()
        If Count > 0 Then
            HostForm.Controls.Remove(Me.Item(Count - 1))
            List.RemoveAt(Count - 1)
        End If
    End Sub

End Class
#End Region

''' <summary>
''' Wires focus colouring into a control tree. Gaining focus switches a control to the skin's
''' highlight colours, and losing focus sets the skin's window colours.
''' </summary>
Public Class MyBackGroundColors

    ''' <summary>
    ''' Walks the child tree recursively from parentCtr, which itself gets no handlers. Controls
    ''' added later are not wired, and calling doSet again on the same tree attaches a second pair
    ''' of handlers to each control.
    ''' </summary>
    Public Sub doSet(ByVal parentCtr As Control)
        For Each ctr As Control In parentCtr.Controls
            ' Buttons, radio buttons and check boxes are skipped along with their children, so
            ' they keep their own colours.
            If Not TypeOf ctr Is Button And Not TypeOf ctr Is RadioButton And Not TypeOf ctr Is CheckBox Then
                AddHandler ctr.LostFocus, AddressOf meLostFocus
                AddHandler ctr.GotFocus, AddressOf meGotFocus
                Me.doSet(ctr)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the current default skin on every event, so the colours follow a skin change made at
    ''' runtime. Any BackColor or ForeColor set earlier is overwritten, not restored.
    ''' </summary>
    Private Sub meLostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim currSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
        DirectCast(sender, Control).BackColor = currSkin.TranslateColor(System.Drawing.SystemColors.Window)
        DirectCast(sender, Control).ForeColor = currSkin.TranslateColor(System.Drawing.SystemColors.WindowText)
    End Sub

    ''' <summary>
    ''' Highlight and HighlightText are passed through the skin's TranslateColor, so the focused
    ''' look matches the active DevExpress skin rather than raw system colours.
    ''' </summary>
    Private Sub meGotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim currSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
        DirectCast(sender, Control).BackColor = currSkin.TranslateColor(System.Drawing.SystemColors.Highlight)
        DirectCast(sender, Control).ForeColor = currSkin.TranslateColor(System.Drawing.SystemColors.HighlightText)
    End Sub

End Class
