''' <summary>
''' Stores and looks up option values in two tables: app_opcije, scoped by application, mt, Kasa and
''' podbr, and user_config, scoped by the operator in gUserID. read_opt checks three scope levels
''' from most to least specific; when none matches, find_default adds a row with a built-in default
''' at the caller's exact scope and returns that default. save_opt only updates an existing row, so
''' an option is first seeded through read_opt before a save has any effect. User options are kept
''' as history: save_user_opt marks the active row deleted and inserts a new one, and read_user_opt
''' reads the active row or falls back to def_value. All commands run on
''' modSmartOffice.myConnection.
''' </summary>
Module mod_app_options

    ''' <summary>
    ''' The batch uses the first level that has a row: exact Kasa and podbr, then the same Kasa with
    ''' podbr=-1, then Kasa=-1 with podbr=-1. For example, kasa=3 and podbrojkase=2 try (3,2), then
    ''' (3,-1), then (-1,-1). The final else still runs a select, so an empty result means no level
    ''' matched.
    ''' </summary>
    Public Function read_opt(ByVal app As Integer, ByVal opt_id As Integer, ByVal mt As Integer, ByVal kasa As Integer, ByVal podbrojkase As Integer) As String
        Try
            Dim dt As DataTable = modSmartOffice.SelectResultThread("if exists(select Opcija from app_opcije where aplikacija=" & app & " and mt=" & mt & " and Kasa=" & kasa & " and podbr=" & podbrojkase & " and BrOpcije=" & opt_id & ") select Opcija from app_opcije where aplikacija=" & app & " and mt=" & mt & " and Kasa=" & kasa & " and podbr=" & podbrojkase & " and BrOpcije=" & opt_id & _
                " else if exists(select Opcija from app_opcije where aplikacija=" & app & " and mt=" & mt & " and Kasa=" & kasa & " and podbr=-1 and BrOpcije=" & opt_id & ") select Opcija from app_opcije where aplikacija=" & app & " and mt=" & mt & " and Kasa=" & kasa & " and podbr=-1 and BrOpcije=" & opt_id & " else select Opcija from app_opcije where aplikacija=" & app & " and mt=" & mt & " and Kasa=-1 and podbr=-1 and BrOpcije=" & opt_id)
            ' Nothing matched at any level. find_default seeds a row at the caller's exact Kasa
            ' and podbr, so the next read of a known id finds it at the first level.
            If dt.Rows.Count = 0 Then
                Return find_default(app, opt_id, mt, kasa, podbrojkase)
            End If
            ' If several rows match at one level, the database decides which row comes first. A
            ' NULL Opcija cannot convert to String, so it ends in the Catch below.
            Return dt.Rows(0)("opcija")
        Catch ex As Exception
            ' Any failure returns Nothing rather than a default, so callers must handle Nothing as
            ' well as a value.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes only the row at the exact scope given. If no such row exists, the update affects
    ''' nothing and no error is shown.
    ''' </summary>
    Public Sub save_opt(ByVal app As Integer, ByVal opt_id As Integer, ByVal opt_value As String, ByVal mt As Integer, ByVal kasa As Integer, ByVal podbrojkase As Integer)
        Dim sqlCmd As New System.Data.SqlClient.SqlCommand("", modSmartOffice.myConnection)
        Try
            sqlCmd.CommandText = "update app_opcije set opcija=@opcija where aplikacija=" & app & " and mt=" & mt & " and Kasa=" & kasa & " and podbr=" & podbrojkase & " and bropcije=" & opt_id
            ' Only the value is passed as a parameter, and a Nothing value is stored as an empty
            ' string. The scope numbers are concatenated integers.
            sqlCmd.Parameters.AddWithValue("@opcija", If(opt_value, ""))
            sqlCmd.ExecuteNonQuery()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each known id from 201 through 221 pairs a default value with an insert for the caller's mt,
    ''' kasa and podbrojkase. The insert always writes aplikacija=1, whatever app was passed in, and
    ''' sets a fixed grupaopcije for each id (3, 4, 6, 11 or 12).
    ''' </summary>
    Private Function find_default(ByVal app As Integer, ByVal opt_id As Integer, ByVal mt As Integer, ByVal kasa As Integer, ByVal podbrojkase As Integer) As String
        Dim sqa As String = ""
        Dim def_val As String = "" 'default
        Select Case opt_id
            ' Example: read_opt(1, 201, 5, 2, 0) with no matching rows inserts (1,5,2,0,4,201,'Tip
            ' odabira menu artikla','1') and returns "1".
            Case 201
                def_val = "1"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Tip odabira menu artikla','" & def_val & "')"
            Case 202
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",3," & opt_id & ",'Spojen reklamni ekran 1080x1920','" & def_val & "')"
            Case 203
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Cjenik po podbroju brivovik','" & def_val & "')"
            Case 204
                def_val = "1"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Obriši loyality podatke ako nema naplate','" & def_val & "')"
            Case 205
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Ispis zbirne narudžbe nakon izlaza iz brivovik','" & def_val & "')"
            Case 206
                def_val = "1"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Inventura šanka samo za artikle s prometom','" & def_val & "')"
            Case 207
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Ispis svih narudžbi na printer 1','" & def_val & "')"
            Case 208
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Bez tipke MENU u ugostiteljskoj blagajni','" & def_val & "')"
            Case 209
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Sortiranje stavaka narudžbe po abecedi','" & def_val & "')"
            Case 210
                def_val = "1"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Grafički prikaz po podbroju brivovik','" & def_val & "')"
            Case 211
                def_val = "1"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Veličina brzih tipki','" & def_val & "')"
            Case 212
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",6," & opt_id & ",'Odgodi fiskalizaciju 15 min kod slabog interneta','" & def_val & "')"
            Case 213
                ' This default is empty, so the first read of option 213 returns "" rather than
                ' "0".
                def_val = ""
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",12," & opt_id & ",'Na obračunu pošalji backup na email (unos emaila)','" & def_val & "')"
            Case 214
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Koristi podstolove','" & def_val & "')"
            Case 215
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",11," & opt_id & ",'Koristi loyality server za provjeru limita','" & def_val & "')"
            Case 216
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Prikaz salda stola na grafičkom prikazu','" & def_val & "')"
            Case 217
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Prikaz tipke za unos adresara za dostavu','" & def_val & "')"
            Case 218
                def_val = "1"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Prikaz cijena na pretazi ugost. artikala','" & def_val & "')"
            Case 219
                def_val = "1"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Ispis teksta =KOPIJA= na naknadnom ispisu računa','" & def_val & "')"
            Case 220
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Kod premještaja ne prikazuj postojeće stavke','" & def_val & "')"
            Case 221
                def_val = "0"
                sqa = "insert into app_opcije(aplikacija,mt,kasa,podbr,grupaopcije,bropcije,naziv,opcija) values (1," & mt & "," & kasa & "," & podbrojkase & ",4," & opt_id & ",'Zbroji stavke na ispisu narudžbe','" & def_val & "')"
            ' An unknown id inserts nothing and returns "0". Every later read therefore repeats
            ' the full lookup and gets "0" again.
            Case Else
                Return "0"
        End Select
        ' Insert errors are silently ignored, for example a row that already exists. The default
        ' is still returned.
        Try
            Dim sqlCmd As New System.Data.SqlClient.SqlCommand(sqa, modSmartOffice.myConnection)
            sqlCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Return def_val
    End Function

    ''' <summary>
    ''' Earlier values stay in user_config with deleted=1, and only the row with deleted=0 counts as
    ''' current. One command object runs both statements.
    ''' </summary>
    Public Sub save_user_opt(ByVal opt_name As String, ByVal opt_value As String)
        Dim sqlCmd As New System.Data.SqlClient.SqlCommand("", modSmartOffice.myConnection)
        Try
            ' Soft-deletes every active row for this operator and name before the insert, which
            ' keeps at most one active row when both steps succeed.
            sqlCmd.CommandText = "update user_config set deleted=1 where id_operatera=" & gUserID & " and deleted=0 and opt_name=@opt_name"
            sqlCmd.Parameters.AddWithValue("@opt_name", If(opt_name, ""))
            sqlCmd.ExecuteNonQuery()
            ' @opt_name is still attached from the update and is reused here. Only @opt_value is
            ' added, so it must be added after the update has run.
            sqlCmd.CommandText = "insert into user_config (id_operatera, opt_name, opt_value, deleted, timestamp) values (" & gUserID & ",@opt_name,@opt_value,0,getdate())"
            sqlCmd.Parameters.AddWithValue("@opt_value", If(opt_value, ""))
            sqlCmd.ExecuteNonQuery()
        Catch ex As Exception
            ' If the update succeeds but the insert fails, the option has no active row.
            ' read_user_opt then returns def_value for it.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Public Function read_user_opt(ByVal opt_name As String) As String
        ' A gUserID of 0 is queried as -1. Single quotes in opt_name are doubled, because the name
        ' is embedded as a literal in the SQL text.
        Dim dt As DataTable = modSmartOffice.SelectResult("select opt_value from user_config where deleted =0 and id_operatera=" & IIf(gUserID = 0, -1, gUserID) & " and opt_name='" & Replace(opt_name, "'", "''") & "'", Nothing, True)
        If dt.Rows.Count = 0 Then
            ' No active row for this operator, so the built-in default is used instead.
            Return def_value(opt_name)
        End If
        ' A NULL opt_value cannot convert to String, and this method has no Catch.
        Return dt.Rows(0)("opt_value")
    End Function

    ''' <summary>
    ''' Only "skin" has a built-in default. Every other name returns Nothing, so callers must supply
    ''' their own fallback.
    ''' </summary>
    Private Function def_value(ByVal opt_name As String) As String
        Select Case opt_name
            Case "skin"
                Return "Office 2010 Black"
        End Select
        Return Nothing
    End Function

End Module
