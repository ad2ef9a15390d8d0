' Copies one connection's settings from the Config table of an Access database into per-user
' application settings and, on first run, into the SQL Server app_config table. ReadAccess walks
' the Config columns through the schema and reads each value from the row chosen by ID.
' init_opcija_app later reads a single option from the SQL config table into my_app.
Imports System.Data
Imports System.Data.SqlClient
Imports ADODB
Module modAccess

    Public Sub ReadAccess(Optional ByVal ID As Integer = 0)
        'konfiguracija sustava SQL or ACCESS
        Dim upit As DataTable = Nothing
        Dim myCommand As SqlCommand
        Dim pocetni_upis As Boolean = False
        'ako je tablica config prazna napuni osnovne postavke sa default vrijenostima
        upit = SelectResult("select count(*) uk from app_config", Nothing, True)
        ' The count query always returns one row, so seeding only happens when app_config is
        ' completely empty; existing rows are never touched.
        If upit.Rows(0)("uk") = 0 Then pocetni_upis = True

        myCommand = New SqlCommand("", myConnection)
        Dim Cn As New ADODB.Connection
        Dim Rsschema As New ADODB.Recordset

        Dim rs As New ADODB.Recordset
        Cn.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=YOUR_PASSWORD;")
        Try
        ' The column list of Config drives the loop, and each column name serves both as the
        ' setting key and as the field name read from rs.
        Rsschema = Cn.OpenSchema(SchemaEnum.adSchemaColumns, New Object() _
 {Nothing, Nothing, "Config", Nothing})


        rs.Open("Select * from Config where ID=" & ID, Cn, 3, 1)

        Do While Rsschema.EOF = False

            ' APP is skipped only for the saved settings; during seeding it is still inserted.
            If Rsschema.Fields("COLUMN_NAME").Value.ToString.ToUpper <> "APP" Then
                SaveSetting("Bratenex", "OM", Rsschema.Fields("COLUMN_NAME").Value, "" & rs.Fields(Rsschema.Fields("COLUMN_NAME").Value).Value)
            End If
            If pocetni_upis = True Then
                ' Connection columns (NAZIV, SERVER, BAZA, USER, PASSWORD) are kept out of
                ' app_config; every other column becomes one row keyed by id_konekcije.
                If Rsschema.Fields("COLUMN_NAME").Value.ToString.ToUpper <> "NAZIV" And Rsschema.Fields("COLUMN_NAME").Value.ToString.ToUpper <> "SERVER" And Rsschema.Fields("COLUMN_NAME").Value.ToString.ToUpper <> "BAZA" And Rsschema.Fields("COLUMN_NAME").Value.ToString.ToUpper <> "USER" And Rsschema.Fields("COLUMN_NAME").Value.ToString.ToUpper <> "PASSWORD" Then
                    myCommand.CommandText = "INSERT INTO app_config (id_konekcije,naziv_opcije, vrijednost_char) values (" & ID & ",@naziv_opcije,@vrijednost_char)"
                    ' The command object is reused on every pass, so the parameters must be
                    ' cleared or the names would be added twice.
                    myCommand.Parameters.Clear()
                    myCommand.Parameters.AddWithValue("@naziv_opcije", Rsschema.Fields("COLUMN_NAME").Value.ToUpper)
                    myCommand.Parameters.AddWithValue("@vrijednost_char", rs.Fields(Rsschema.Fields("COLUMN_NAME").Value).Value.ToString.ToUpper)
                    myCommand.ExecuteNonQuery()
                End If

            End If

            Rsschema.MoveNext()
        Loop

        Finally
            ' Only recordsets that actually opened are closed.
            If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            If Rsschema.State = ObjectStateEnum.adStateOpen Then Rsschema.Close()
            Cn.Close()
        End Try

    End Sub

    Public Sub init_opcija_app()
        Dim dt As DataTable = SelectResult("select * from config", Nothing, True)
        ' Only the first row is read, so the config table must hold at least one row.
        my_app.upozori_na_promjenu_nc_posto = dt.Rows(0)("upozori_na_promjenu_nc")
    End Sub

End Module
