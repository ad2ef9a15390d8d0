' Exports closed and cancelled stock documents and summed retail sales for a date range into
' tab-separated .talvenor files, one file per document type and cost centre, once the user
' confirms. One click handler does all the work on the UI thread. It makes sure the SYVEREL folder
' exists, disables the button and the centre picker, then runs eight sections in a fixed order,
' from receipts to sales. Each section loads a DataTable through modSmartOffice.SelectResult,
' recreates its file empty and appends one record per row while it updates the progress bar and
' label. The picker's value chooses a filtered or an all-centres branch and also appears in every
' file name.
Imports SmartOffice.modSmartOffice
Imports DevExpress.XtraEditors
Partial Public Class frmPrijenosPodatakaSYVEREL
  Inherits DevExpress.XtraEditors.XtraForm

  ''' <summary>
  ''' Runs the whole export before returning, with no background thread, so the DoEvents calls are
  ''' the only points where the form repaints or reacts to input. cboMT is disabled for the run
  ''' because SelectedValue is read again for every SQL filter and every file path. dtpOd and dtpDo
  ''' are read afresh by each query rather than captured once at the start. sender and e are not
  ''' used.
  ''' </summary>
  Private Sub btnPrijenosPodataka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrijenosPodataka.Click
    ' Only an explicit No cancels; any other result goes on to the export.
    If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
      ' Returning here changes nothing on disk or on screen. The folder checks, the disabling of
      ' the controls and all file work come later, so a No answer leaves the previous export files
      ' exactly as they were.
      Exit Sub
    End If

    ' Every export file lives under C:\Smart\SYVEREL. If the folder cannot be created, the
    ' handler stops here, before any query runs or any file is touched.
    Try
      ' mSmartOfficeTalvenor reaches this form through the Imports of modSmartOffice at the top.
      ' Every path in the handler is that value followed by \SYVEREL\ and a file name. The base
      ' folder is checked and, if missing, created on its own before the subfolder beneath it.
      If My.Computer.FileSystem.DirectoryExists(mSmartOfficeTalvenor) = False Then My.Computer.FileSystem.CreateDirectory(mSmartOfficeTalvenor)
      ' When both folders already exist, neither line touches the disk, and export files from
      ' earlier runs stay until their own section deletes and recreates them. Each section deletes
      ' only the file named with the current selection, so the files of other centres are never
      ' removed by this handler.
      If My.Computer.FileSystem.DirectoryExists(mSmartOfficeTalvenor & "\SYVEREL") = False Then My.Computer.FileSystem.CreateDirectory(mSmartOfficeTalvenor & "\SYVEREL")
    Catch ex As Exception
      ' The exception text follows after a blank line, so the user sees why the folder could not
      ' be made. The caption is the ml_string 5299 title, which every message box in this handler
      ' shares, the confirmation included.
      XtraMessageBox.Show(MLString.ml_string(5300, "GREŠKA PRI KREIRANJU FOLDERA C:\Smart\SYVEREL !") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
      ' This exit lies before the outer Try, so that Try's Finally does not run. Nothing needs
      ' restoring, because the button and picker have not been disabled yet and the status label
      ' and bar have not been made visible.
      Exit Sub
    End Try

    ' There are two levels of error handling. Each section's file writing has its own Try, so a
    ' file error is reported and the next document type still runs. The queries sit outside those
    ' blocks, so a database error jumps straight to the Catch at the end and skips every remaining
    ' type.
    Try
      ' Each section reads into dt and replaces the previous table. Every query turns the two
      ' pickers into whole days: the start is forced to 00:00:00 and the end to 23:59:59, and
      ' BETWEEN includes both ends. A picker time of 14:30 therefore does not cut off the morning.
      ' If Od is after Do, no rows match and every section leaves an empty file.
      Dim dt As DataTable = Nothing

      ' The label and bar are shown only for the length of the run. Both the success path and the
      ' outer Catch hide them again, so they are not left on screen once a run that reached this
      ' line has ended.
      lblStatus.Visible = True
      ' One bar serves all eight sections, and each section resets its Maximum and Value. The bar
      ' therefore shows progress within the current document type, not across the whole run.
      prog.Visible = True
      ' The button is disabled before the first DoEvents because DoEvents can deliver a queued
      ' click. Without this, a second click would start a nested run of this handler. That run
      ' would delete and rewrite the same files while this run is still appending to them.
      btnPrijenosPodataka.Enabled = False
      ' If the centre changed mid-run, the remaining sections would use another filter and another
      ' file name, and one export would end up split across two centres' files. With the picker
      ' disabled, SelectedValue stays the same from the first query to the last.
      cboMT.Enabled = False
      ' The label and bar are made visible first, and DoEvents lets them paint before the first
      ' query blocks the UI thread.
      Application.DoEvents()

      ' A selected value of 0 means all cost centres, and the Else branch runs the same eight
      ' exports with no MT filter. Both branches build file names from SelectedValue, so centre 12
      ' writes PRIMKA_12.talvenor while the all-centres run writes PRIMKA_0.talvenor, and the two runs never
      ' overwrite each other's files. CInt puts the centre into the SQL as a plain integer. A
      ' value that cannot convert throws before the query is sent and ends the whole export
      ' through the outer Catch.
      If cboMT.SelectedValue <> 0 Then

        'prijenos primaka
        dt = modSmartOffice.SelectResult(" Select PrimkeG.ID, " & _
                                         " 'PRIMKA' as NazivDokumenta, PrimkeG.MT, PrimkeG.BrojPrimke as Broj, PrimkeG.Godina, PrimkeG.DatumZaklj as Datum, PrimkeG.Otpremnica as Napomena," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.PDVIznos) as IznosPorez," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.MPC) as Iznos," & _
                                         " PrimkeG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT, Adresar.Grad," & _
                                         " Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from PrimkeG" & _
                                         " inner join PrimkeS on PrimkeG.ID = PrimkeS.IDGlave" & _
                                         " inner join Adresar on PrimkeG.PartnerID = Adresar.ID" & _
                                         " where PrimkeG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and PrimkeG.MT = " & CInt(cboMT.SelectedValue) & _
                                         " and PrimkeG.Zakljuceno = 1" & _
                                         " Group by PrimkeG.ID, PrimkeG.MT, PrimkeG.BrojPrimke, PrimkeG.Godina, PrimkeG.DatumZaklj," & _
                                         " PrimkeG.Otpremnica, PrimkeG.PartnerID, Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa," & _
                                         " Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " UNION ALL" & _
                                         " Select PrimkeG.ID, 'PRIMKA-STORNO' as NazivDokumenta, PrimkeG.MT, PrimkeG.BrojPrimke as Broj, PrimkeG.Godina," & _
                                         " PrimkeG.DatumStorno as Datum, PrimkeG.Otpremnica as Napomena," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.Ambalaza) as IznosAmbalaza, SUM(PrimkeS.Kolicina * PrimkeS.PDVIznos) as IznosPorez," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.MPC) as Iznos, PrimkeG.PartnerID, Adresar.NazivTvrtke as Partner," & _
                                         " Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava," & _
                                         " Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from PrimkeG inner join PrimkeS on PrimkeG.ID = PrimkeS.IDGlave inner join Adresar on PrimkeG.PartnerID = Adresar.ID" & _
                                         " where PrimkeG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and PrimkeG.MT = " & CInt(cboMT.SelectedValue) & " and PrimkeG.Zakljuceno = 1 and PrimkeG.Storno = 1 Group by PrimkeG.ID, PrimkeG.MT, PrimkeG.BrojPrimke," & _
                                         " PrimkeG.Godina, PrimkeG.DatumStorno, PrimkeG.Otpremnica, PrimkeG.PartnerID, Adresar.NazivTvrtke," & _
                                         " Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax," & _
                                         " Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " Order by PrimkeG.MT, PrimkeG.DatumZaklj", Nothing, True)
        ' The query above returns two halves joined by UNION ALL. The first holds receipts closed
        ' (Zakljuceno = 1) within the range, dated by DatumZaklj and labelled PRIMKA. The second
        ' holds receipts cancelled within the range (Storno = 1 and still Zakljuceno = 1), dated
        ' by DatumStorno and labelled PRIMKA-STORNO. A receipt closed and cancelled inside the
        ' same range appears twice with the same positive amounts, and only NazivDokumenta tells
        ' the rows apart. Amounts are per-unit values times quantity, summed over the lines: lines
        ' of 2 × MPC 10.00 and 5 × MPC 3.00 give Iznos 35.00. IznosPorez comes from PDVIznos and
        ' IznosAmbalaza from Ambalaza in the same way. The inner joins drop any receipt with no
        ' detail lines or with a PartnerID that has no row in Adresar.
        Try
          ' The loop below appends, so each run has to start from an empty file. The file left by
          ' an earlier run for the same centre is removed and a new, empty one is created. This
          ' also means the file exists even when the query returns no rows.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\PRIMKA_" & cboMT.SelectedValue & ".talvenor") Then
            ' The delete and the create below both sit inside this section's Try. If another
            ' program has the old receipts file open, DeleteFile throws, no record is written and
            ' the old contents survive. The error box then names the file, and the returns section
            ' still runs. A read-only file takes the same path through an access exception.
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\PRIMKA_" & cboMT.SelectedValue & ".talvenor")
          End If

          ' File.Create returns an open stream. Closing it at once releases the handle so the
          ' StreamWriter below can open the same path.
          Dim swExists As System.IO.FileStream
          ' The path is rebuilt from cboMT.SelectedValue at each use rather than kept in a
          ' variable: in the existence check, the delete, this create, the writer and the error
          ' message. A change to the naming pattern has to be made in all of them together. The &
          ' operator turns the selected value into text for the name.
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\PRIMKA_" & cboMT.SelectedValue & ".talvenor")
          ' Nothing has been written to this stream yet, so Flush has nothing to send, and the
          ' file stays zero bytes long until the first record is appended below.
          swExists.Flush()
          ' File.Create opens the file without sharing. If this stream stayed open, the first
          ' StreamWriter below would fail with an IOException, and this Try would report a
          ' receipts file error with the file left empty.
          swExists.Close()

          ' Maximum follows this table's row count. Value is set to i, which runs from 0 to Count
          ' − 1, so it never exceeds Maximum. With zero rows Maximum is 0 and the loop body never
          ' runs.
          prog.Maximum = dt.Rows.Count
          ' Value is reset after Maximum is set, so every section starts from the same point
          ' whatever the previous section or run left on the bar.
          prog.Value = 0
          ' With the label cleared, a section that has no rows shows a blank status line rather
          ' than the previous section's last counter.
          lblStatus.Text = ""

          ' Columns are read by name, so the query aliases (Broj, Datum, Napomena, Partner, JMBG,
          ' OIB and the Iznos sums) must stay as they are. A missing column throws inside this Try
          ' and is reported as a file error for this type.
          For i As Integer = 0 To dt.Rows.Count - 1
            ' The bar moves before the row is written and never reaches Maximum itself, so after
            ' the last of 3 rows it still shows 2 of 3. The next section's reset, or the cleanup
            ' at the end, takes it from there.
            prog.Value = i
            ' The counter is zero-based, so for 3 rows the label shows 0/3, 1/3 and 2/3.
            lblStatus.Text = MLString.ml_string(5301, "PRIMKE ") & i & "/" & dt.Rows.Count
            ' DoEvents repaints the label and bar once per row. It also processes any input queued
            ' for this form before the next row is written.
            Application.DoEvents()

            ' The writer opens per row with append = True, and the Using closes it after that row,
            ' so no handle stays open between rows or across a DoEvents. StreamWriter(path, True)
            ' writes UTF-8 without a byte-order mark, and that encoding carries letters such as Đ
            ' and Š in the document names.
            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\PRIMKA_" & cboMT.SelectedValue & ".talvenor", True)
              ' Write, not WriteLine: no line break is ever written, and every field, the last
              ' included, ends in a tab. The file is therefore one continuous run of 23-field
              ' records, and a reader has to split on tabs and count 23 fields per document.
              ' Adding, dropping or reordering a column here shifts every later field, and the
              ' POVRAT and OTPREMNICA writers use this same 23-column order. The & operator turns
              ' amounts and dates into text with the current Windows culture, so the decimal
              ' separator and date layout follow the machine's regional settings. A database NULL,
              ' such as an empty Fax, becomes an empty field between two tabs.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab & _
                       dt.Rows(i)("PartnerID") & vbTab & _
                       dt.Rows(i)("Partner") & vbTab & _
                       dt.Rows(i)("JMBG") & vbTab & _
                       dt.Rows(i)("OIB") & vbTab & _
                       dt.Rows(i)("Adresa") & vbTab & _
                       dt.Rows(i)("PTT") & vbTab & _
                       dt.Rows(i)("Grad") & vbTab & _
                       dt.Rows(i)("Drzava") & vbTab & _
                       dt.Rows(i)("Tel1") & vbTab & _
                       dt.Rows(i)("Fax") & vbTab & _
                       dt.Rows(i)("Email") & vbTab & _
                       dt.Rows(i)("Ziro1") & vbTab & _
                       dt.Rows(i)("Ziro2") & vbTab)
              ' Close ends the writer here, and the Using's Dispose then has nothing left to
              ' release.
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' The error is reported and swallowed, and the export continues with returns. The partly
          ' written file stays on disk with the rows written before the failure.
          XtraMessageBox.Show(MLString.ml_string(5302, "GREŠKA PRI KREIRANJU DATOTEKE PRIMKA_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos povrata
        dt = modSmartOffice.SelectResult(" Select PovratG.ID, 'POVRAT' as NazivDokumenta, PovratG.MT, PovratG.BrojPovrata as Broj, PovratG.Godina, PovratG.DatumZaklj as Datum, PovratG.Napomena," & _
                                         " SUM(PovratS.Kolicina * PovratS.Ambalaza) as IznosAmbalaza, SUM(PovratS.Kolicina * PovratS.PDVIznos) as IznosPorez, SUM(PovratS.Kolicina * PovratS.MPC) as Iznos," & _
                                         " PovratG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT," & _
                                         " Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from PovratG inner join PovratS on PovratG.ID = PovratS.IDGlave inner join Adresar on PovratG.PartnerID = Adresar.ID" & _
                                         " where PovratG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and PovratG.MT = " & CInt(cboMT.SelectedValue) & " and PovratG.Zakljuceno = 1" & _
                                         " Group by PovratG.ID, PovratG.MT, PovratG.BrojPovrata, PovratG.Godina, PovratG.DatumZaklj, PovratG.Napomena, PovratG.PartnerID," & _
                                         " Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax," & _
                                         " Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " UNION ALL" & _
                                         " Select PovratG.ID, 'POVRAT-STORNO' as NazivDokumenta, PovratG.MT, PovratG.BrojPovrata as Broj, PovratG.Godina," & _
                                         " PovratG.DatumStorno as Datum, PovratG.Napomena," & _
                                         " SUM(PovratS.Kolicina * PovratS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(PovratS.Kolicina * PovratS.PDVIznos) as IznosPorez," & _
                                         " SUM(PovratS.Kolicina * PovratS.MPC) as Iznos," & _
                                         " PovratG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT," & _
                                         " Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from PovratG" & _
                                         " inner join PovratS on PovratG.ID = PovratS.IDGlave" & _
                                         " inner join Adresar on PovratG.PartnerID = Adresar.ID" & _
                                         " where PovratG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and PovratG.MT = " & CInt(cboMT.SelectedValue) & " and PovratG.Zakljuceno = 1 and PovratG.Storno = 1" & _
                                         " Group by PovratG.ID, PovratG.MT, PovratG.BrojPovrata, PovratG.Godina, PovratG.DatumStorno, PovratG.Napomena," & _
                                         " PovratG.PartnerID, Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava," & _
                                         " Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " Order by PovratG.MT, PovratG.DatumZaklj", Nothing, True)
        ' Returns use the same two-half query, columns and 23-field layout as receipts. Only the
        ' tables and the POVRAT / POVRAT-STORNO labels differ, and Napomena comes from
        ' PovratG.Napomena where receipts put Otpremnica.
        Try
          ' Returns for the chosen centre go to POVRAT_ plus the centre, next to the receipts file
          ' just written. The existence check keeps DeleteFile from being called on a path that is
          ' not there.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\POVRAT_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\POVRAT_" & cboMT.SelectedValue & ".talvenor")
          End If

          ' swExists is declared anew in each section. Each Try block is its own scope in Visual
          ' Basic, so the repeated name does not clash with the receipts section's variable.
          Dim swExists As System.IO.FileStream
          ' Create throws if the SYVEREL folder has been removed since the check at the top or
          ' cannot be written to. The section then ends at the Catch below and leaves no returns
          ' file at all.
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\POVRAT_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' The bar's scale is replaced with the returns count, so the size of each step changes
          ' between sections. After 500 receipts, a table of 5 returns moves the bar a fifth of
          ' its length per row.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          ' The upper bound dt.Rows.Count − 1 is evaluated once when the For starts, and dt is not
          ' changed inside the loop. Unless a write throws, each row SelectResult returned is
          ' written once.
          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' The prefix comes from ml_string 5303, the same lookup the all-centres branch uses in
            ' its returns loop.
            lblStatus.Text = MLString.ml_string(5303, "POVRAT ") & i & "/" & dt.Rows.Count
            ' Input queued for the form is handled here, between two returns records, while the
            ' button and picker stay disabled.
            Application.DoEvents()

            ' Append mode builds the file up one record after another. The file was recreated
            ' empty above, so the first record starts at the very beginning of the file.
            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\POVRAT_" & cboMT.SelectedValue & ".talvenor", True)
              ' Returns records share the receipts layout of 23 tab-ended fields. One parsing
              ' routine can read both files and tell the records apart by the label in the second
              ' field, POVRAT or POVRAT-STORNO against PRIMKA or PRIMKA-STORNO.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab & _
                       dt.Rows(i)("PartnerID") & vbTab & _
                       dt.Rows(i)("Partner") & vbTab & _
                       dt.Rows(i)("JMBG") & vbTab & _
                       dt.Rows(i)("OIB") & vbTab & _
                       dt.Rows(i)("Adresa") & vbTab & _
                       dt.Rows(i)("PTT") & vbTab & _
                       dt.Rows(i)("Grad") & vbTab & _
                       dt.Rows(i)("Drzava") & vbTab & _
                       dt.Rows(i)("Tel1") & vbTab & _
                       dt.Rows(i)("Fax") & vbTab & _
                       dt.Rows(i)("Email") & vbTab & _
                       dt.Rows(i)("Ziro1") & vbTab & _
                       dt.Rows(i)("Ziro2") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5304 heads the message, and the centre and extension complete the name of
          ' the failed returns file. A renamed alias raises an exception from the row indexer and
          ' lands here after the file has been recreated, so the returns file is left empty. The
          ' export then continues with transfers in.
          XtraMessageBox.Show(MLString.ml_string(5304, "GREŠKA PRI KREIRANJU DATOTEKE POVRAT_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos medjuskladisnica ulaz
        dt = modSmartOffice.SelectResult(" Select MedjusklG.ID," & _
                                         " 'MEĐUSKLADIŠNI ULAZ' as NazivDokumenta, MedjusklG.Dopremno as DopremnoMT, MedjusklG.Otpremno as OtpremnoMT, MedjusklG.RbMedjuskl as Broj, MedjusklG.Godina, MedjusklG.DatumZaklj as Datum, MedjusklG.Napomena," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.PDVIznos) as IznosPorez," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.MPC) as Iznos" & _
                                         " from MedjusklG inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave" & _
                                         " where MedjusklG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and MedjusklG.Dopremno = " & CInt(cboMT.SelectedValue) & _
                                         " and MedjusklG.Zakljuceno = 1" & _
                                         " Group by MedjusklG.ID, MedjusklG.Dopremno, MedjusklG.Otpremno, MedjusklG.RbMedjuskl, MedjusklG.Godina," & _
                                         " MedjusklG.DatumZaklj, MedjusklG.Napomena" & _
                                         " UNION ALL" & _
                                         " Select MedjusklG.ID, 'MEĐUSKLADIŠNI ULAZ-STORNO' as NazivDokumenta, MedjusklG.Dopremno as DopremnoMT," & _
                                         " MedjusklG.Otpremno as OtpremnoMT, MedjusklG.RbMedjuskl as Broj, MedjusklG.Godina, MedjusklG.DatumStorno as Datum," & _
                                         " MedjusklG.Napomena," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.PDVIznos) as IznosPorez," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.MPC) as Iznos" & _
                                         " from MedjusklG" & _
                                         " inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave" & _
                                         " where MedjusklG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and MedjusklG.Dopremno = " & CInt(cboMT.SelectedValue) & " and MedjusklG.Zakljuceno = 1 and MedjusklG.Storno = 1" & _
                                         " Group by MedjusklG.ID, MedjusklG.Dopremno, MedjusklG.Otpremno, MedjusklG.RbMedjuskl, MedjusklG.Godina," & _
                                         " MedjusklG.DatumStorno, MedjusklG.Napomena" & _
                                         " Order by MedjusklG.Dopremno, MedjusklG.DatumZaklj", Nothing, True)
        ' Transfers in: the single-centre query keeps documents whose receiving centre (Dopremno)
        ' is the chosen one. There is no partner join, so the record has 11 fields, with
        ' DopremnoMT before OtpremnoMT. GROUP BY lists the header ID and every non-summed column,
        ' which SQL requires, and that yields one row per document in each half. A column added to
        ' either SELECT has to be added to its GROUP BY as well.
        Try
          ' Transfers in go to MSU_ plus the centre. Here the centre in the name is the receiving
          ' one, because both halves of the query keep only documents whose Dopremno equals the
          ' selection. A document with both Dopremno and Otpremno equal to the selection shows up
          ' in this file and in MSI below.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\MSU_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\MSU_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          ' The empty MSU file is created before any row of dt is read. Even a section that fails
          ' later leaves a file, possibly holding fewer records than the query returned.
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\MSU_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' A centre that received no transfers in the range gets Maximum 0, and its MSU file
          ' stays empty but present on disk.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' This prefix is fixed text, while the all-centres branch looks the same prefix up
            ' with ml_string 5312.
            lblStatus.Text = "MSU " & i & "/" & dt.Rows.Count
            Application.DoEvents()

            ' Eleven fields per record, each ending in a tab, with no line break between records.
            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\MSU_" & cboMT.SelectedValue & ".talvenor", True)
              ' The third and fourth fields are the receiving centre and the sending centre. A
              ' transfer from centre 3 into centre 12, exported for centre 12, starts with its ID
              ' and the ULAZ label. Then come 12 and 3, followed by Broj, Godina, Datum, Napomena
              ' and the three sums. The order of the two centres does not depend on which centre
              ' was chosen.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("DopremnoMT") & vbTab & _
                       dt.Rows(i)("OtpremnoMT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' A failure here leaves MSU partly written but does not stop MSI below, so the two
          ' transfer files of one run can end up with different contents.
          XtraMessageBox.Show(MLString.ml_string(5305, "GREŠKA PRI KREIRANJU DATOTEKE MSU_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos medjuskladisnica izlaz
        dt = modSmartOffice.SelectResult(" Select MedjusklG.ID," & _
                                         " 'MEĐUSKLADIŠNI IZLAZ' as NazivDokumenta, MedjusklG.Dopremno as DopremnoMT, MedjusklG.Otpremno as OtpremnoMT, MedjusklG.RbMedjuskl as Broj, MedjusklG.Godina, MedjusklG.DatumZaklj as Datum, MedjusklG.Napomena," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.PDVIznos) as IznosPorez," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.MPC) as Iznos" & _
                                         " from MedjusklG inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave" & _
                                         " where MedjusklG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and MedjusklG.Otpremno = " & CInt(cboMT.SelectedValue) & _
                                         " and MedjusklG.Zakljuceno = 1" & _
                                         " Group by MedjusklG.ID, MedjusklG.Dopremno, MedjusklG.Otpremno, MedjusklG.RbMedjuskl, MedjusklG.Godina," & _
                                         " MedjusklG.DatumZaklj,MedjusklG.Napomena" & _
                                         " UNION ALL" & _
                                         " Select MedjusklG.ID, 'MEĐUSKLADIŠNI IZLAZ-STORNO' as NazivDokumenta, MedjusklG.Dopremno as DopremnoMT," & _
                                         " MedjusklG.Otpremno as OtpremnoMT, MedjusklG.RbMedjuskl as Broj, MedjusklG.Godina, MedjusklG.DatumStorno as Datum," & _
                                         " MedjusklG.Napomena," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.PDVIznos) as IznosPorez," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.MPC) as Iznos" & _
                                         " from MedjusklG" & _
                                         " inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave" & _
                                         " where MedjusklG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and MedjusklG.Otpremno = " & CInt(cboMT.SelectedValue) & " and MedjusklG.Zakljuceno = 1 and MedjusklG.Storno = 1" & _
                                         " Group by MedjusklG.ID, MedjusklG.Dopremno, MedjusklG.Otpremno, MedjusklG.RbMedjuskl, MedjusklG.Godina," & _
                                         " MedjusklG.DatumStorno, MedjusklG.Napomena" & _
                                         " Order by MedjusklG.Otpremno, MedjusklG.DatumZaklj", Nothing, True)
        ' Transfers out use the same query as MSU but keyed on the sending centre (Otpremno). A
        ' transfer between two centres lands in the receiver's MSU file and in the sender's MSI
        ' file with the same amounts.
        Try
          ' Only the MSI file of this centre is replaced. The MSU file for the same centre,
          ' written just above, is not affected by this delete.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\MSI_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\MSI_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          ' The file is created empty first. A centre that only received transfers in the range
          ' ends up with records in MSU and an empty MSI file.
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\MSI_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' As with MSU, the prefix here is fixed text, and the all-centres branch uses
            ' ml_string 5313 for it.
            lblStatus.Text = "MSI " & i & "/" & dt.Rows.Count
            Application.DoEvents()

            ' The writer opens and closes the file for every record. A few hundred transfers mean
            ' a few hundred open, append and close cycles, each preceded by a DoEvents.
            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\MSI_" & cboMT.SelectedValue & ".talvenor", True)
              ' The field order matches MSU, with the receiving centre third and the sending
              ' centre fourth. The transfer from 3 into 12, exported for centre 3, also writes 12
              ' before 3. Only the IZLAZ label in the second field marks the record as outgoing.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("DopremnoMT") & vbTab & _
                       dt.Rows(i)("OtpremnoMT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5306 heads the message for the MSI file. If SelectResult handed back
          ' Nothing, the first dt.Rows access in this Try would throw and land here too, after the
          ' empty file already exists. The export then goes on to write-offs.
          XtraMessageBox.Show(MLString.ml_string(5306, "GREŠKA PRI KREIRANJU DATOTEKE MSI_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos otpisa
        dt = modSmartOffice.SelectResult(" Select OtpisG.ID, 'OTPIS' as NazivDokumenta, OtpisG.MT, OtpisG.BrojOtpisa as Broj, OtpisG.Godina, OtpisG.DatumZaklj as Datum, OtpisG.Napomena," & _
                                         " SUM(OtpisS.Kolicina * OtpisS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(OtpisS.Kolicina * OtpisS.PDVIznos) as IznosPorez," & _
                                         " SUM(OtpisS.Kolicina * OtpisS.MPC) as Iznos" & _
                                         " from OtpisG inner join OtpisS on OtpisG.ID = OtpisS.IDGlave" & _
                                         " where OtpisG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and OtpisG.MT = " & CInt(cboMT.SelectedValue) & _
                                         " and OtpisG.Zakljuceno = 1" & _
                                         " Group by OtpisG.ID, OtpisG.MT, OtpisG.BrojOtpisa, OtpisG.Godina, OtpisG.DatumZaklj,OtpisG.Napomena" & _
                                         " UNION ALL" & _
                                         " Select OtpisG.ID, 'OTPIS-STORNO' as NazivDokumenta, OtpisG.MT, OtpisG.BrojOtpisa as Broj, OtpisG.Godina," & _
                                         " OtpisG.DatumStorno as Datum, OtpisG.Napomena," & _
                                         " SUM(OtpisS.Kolicina * OtpisS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(OtpisS.Kolicina * OtpisS.PDVIznos) as IznosPorez," & _
                                         " SUM(OtpisS.Kolicina * OtpisS.MPC) as Iznos" & _
                                         " from OtpisG" & _
                                         " inner join OtpisS on OtpisG.ID = OtpisS.IDGlave" & _
                                         " where OtpisG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and OtpisG.MT = " & CInt(cboMT.SelectedValue) & " and OtpisG.Zakljuceno = 1 and OtpisG.Storno = 1 " & _
                                         " Group by OtpisG.ID, OtpisG.MT, OtpisG.BrojOtpisa, OtpisG.Godina, OtpisG.DatumStorno, OtpisG.Napomena" & _
                                         " Order by OtpisG.MT, OtpisG.DatumZaklj", Nothing, True)
        ' Write-offs carry neither a partner nor a second centre, so their records have 10 fields,
        ' ID through Iznos. Cancelled write-offs again appear as a second row labelled
        ' OTPIS-STORNO.
        Try
          ' Write-offs of the chosen centre go to OTPIS_ plus the centre. The query tests MT
          ' directly, since a write-off has no second centre to choose between.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\OTPIS_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\OTPIS_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\OTPIS_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' Write-offs have no partner join, so no rows are lost for a missing Adresar entry. Only
          ' a document without detail lines drops out, through the inner join with OtpisS.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' Fixed OTPIS prefix here. The all-centres branch uses ml_string 5314.
            lblStatus.Text = "OTPIS " & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\OTPIS_" & cboMT.SelectedValue & ".talvenor", True)
              ' Each record holds ten values and ends with the three sums. Each sum adds up the
              ' products of its lines: lines of 4 × Ambalaza 0.50 and 2 × Ambalaza 0.25 give
              ' IznosAmbalaza 2.50 in the eighth field. A cancelled write-off adds an OTPIS-STORNO
              ' record with the same positive sums.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5307 names the OTPIS file in the message. The bar and label keep their last
          ' values until the delivery-note section resets them.
          XtraMessageBox.Show(MLString.ml_string(5307, "GREŠKA PRI KREIRANJU DATOTEKE OTPIS_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos otpremnica
        dt = modSmartOffice.SelectResult(" Select OtpremnicaG.ID, 'OTPREMNICA' as NazivDokumenta, OtpremnicaG.MT, OtpremnicaG.Broj, OtpremnicaG.Godina, OtpremnicaG.DatumZaklj as Datum, OtpremnicaG.Napomena," & _
                                         " SUM(OtpremnicaS.Kolicina * OtpremnicaS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(OtpremnicaS.Kolicina * OtpremnicaS.PDVIznos) as IznosPorez," & _
                                         " SUM(OtpremnicaS.Kolicina * OtpremnicaS.MPC) as Iznos," & _
                                         " OtpremnicaG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT," & _
                                         " Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID = OtpremnicaS.ID" & _
                                         " inner join Adresar on OtpremnicaG.PartnerID = Adresar.ID" & _
                                         " where OtpremnicaG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and OtpremnicaG.MT = " & CInt(cboMT.SelectedValue) & _
                                         " and OtpremnicaG.Zakljuceno = 1" & _
                                         " Group by OtpremnicaG.ID, OtpremnicaG.MT, OtpremnicaG.Broj, OtpremnicaG.Godina, OtpremnicaG.DatumZaklj," & _
                                         " OtpremnicaG.Napomena, OtpremnicaG.PartnerID, Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT," & _
                                         " Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " UNION ALL" & _
                                         " Select OtpremnicaG.ID, 'OTPREMNICA-STORNO' as NazivDokumenta, OtpremnicaG.MT, OtpremnicaG.Broj, OtpremnicaG.Godina," & _
                                         " OtpremnicaG.DatumStorno as Datum, OtpremnicaG.Napomena," & _
                                         " SUM(OtpremnicaS.Kolicina * OtpremnicaS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(OtpremnicaS.Kolicina * OtpremnicaS.PDVIznos) as IznosPorez," & _
                                         " SUM(OtpremnicaS.Kolicina * OtpremnicaS.MPC) as Iznos," & _
                                         " OtpremnicaG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa," & _
                                         " Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from OtpremnicaG" & _
                                         " inner join OtpremnicaS on OtpremnicaG.ID = OtpremnicaS.ID" & _
                                         " inner join Adresar on OtpremnicaG.PartnerID = Adresar.ID" & _
                                         " where OtpremnicaG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and OtpremnicaG.MT = " & CInt(cboMT.SelectedValue) & " and OtpremnicaG.Zakljuceno = 1 and OtpremnicaG.Storno = 1" & _
                                         " Group by OtpremnicaG.ID, OtpremnicaG.MT, OtpremnicaG.Broj, OtpremnicaG.Godina, OtpremnicaG.DatumStorno," & _
                                         " OtpremnicaG.Napomena, OtpremnicaG.PartnerID, Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT," & _
                                         " Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " Order by OtpremnicaG.MT, OtpremnicaG.DatumZaklj", Nothing, True)
        ' Delivery notes match their detail lines on OtpremnicaS.ID, not on IDGlave as the other
        ' detail tables do. A query copied from another section will not join these tables. The
        ' output uses the same 23 fields and the same closed/cancelled halves as receipts.
        Try
          ' Delivery notes of the chosen centre go to OTPREMNICA_ plus the centre and replace that
          ' centre's file from any earlier run.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\OTPREMNICA_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\OTPREMNICA_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\OTPREMNICA_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' A delivery note whose PartnerID has no Adresar row is dropped by the inner join.
          ' Maximum can therefore be lower than the number of closed and cancelled notes in the
          ' range.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' Fixed OTPREMNICA prefix. Only the all-centres branch looks it up with ml_string
            ' 5315.
            lblStatus.Text = "OTPREMNICA " & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\OTPREMNICA_" & cboMT.SelectedValue & ".talvenor", True)
              ' The same 23 fields appear in the same order as in PRIMKA and POVRAT. OtpremnicaG
              ' already has a column named Broj, so the query needs no alias for it. The other
              ' types alias their own number columns to Broj so that this same lookup works for
              ' them.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab & _
                       dt.Rows(i)("PartnerID") & vbTab & _
                       dt.Rows(i)("Partner") & vbTab & _
                       dt.Rows(i)("JMBG") & vbTab & _
                       dt.Rows(i)("OIB") & vbTab & _
                       dt.Rows(i)("Adresa") & vbTab & _
                       dt.Rows(i)("PTT") & vbTab & _
                       dt.Rows(i)("Grad") & vbTab & _
                       dt.Rows(i)("Drzava") & vbTab & _
                       dt.Rows(i)("Tel1") & vbTab & _
                       dt.Rows(i)("Fax") & vbTab & _
                       dt.Rows(i)("Email") & vbTab & _
                       dt.Rows(i)("Ziro1") & vbTab & _
                       dt.Rows(i)("Ziro2") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5308 names the delivery-note file, and the export moves on to production
          ' documents.
          XtraMessageBox.Show(MLString.ml_string(5308, "GREŠKA PRI KREIRANJU DATOTEKE OTPREMNICA_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos sastavnica
        dt = modSmartOffice.SelectResult(" Select ProizvodnjaG.ID, 'SASTAVNICA' as NazivDokumenta, ProizvodnjaG.MT, ProizvodnjaG.BrojProizvodnje as Broj, ProizvodnjaG.Godina, ProizvodnjaG.DatumZaklj as Datum, ProizvodnjaG.Napomena," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.PDVIznos) as IznosPorez," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.MPC) as Iznos" & _
                                         " from ProizvodnjaG inner join ProizvodnjaS on ProizvodnjaG.ID = ProizvodnjaS.IDGlave" & _
                                         " where ProizvodnjaG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and ProizvodnjaG.MT = " & CInt(cboMT.SelectedValue) & _
                                         " and ProizvodnjaG.Zakljuceno = 1" & _
                                         " Group by ProizvodnjaG.ID, ProizvodnjaG.MT, ProizvodnjaG.BrojProizvodnje, ProizvodnjaG.Godina, ProizvodnjaG.DatumZaklj," & _
                                         " ProizvodnjaG.Napomena" & _
                                         " UNION ALL" & _
                                         " Select ProizvodnjaG.ID, 'SASTAVNICA-STORNO' as NazivDokumenta, ProizvodnjaG.MT, ProizvodnjaG.BrojProizvodnje as Broj," & _
                                         " ProizvodnjaG.Godina, ProizvodnjaG.DatumStorno as Datum, ProizvodnjaG.Napomena," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.PDVIznos) as IznosPorez," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.MPC) as Iznos" & _
                                         " from ProizvodnjaG" & _
                                         " inner join ProizvodnjaS on ProizvodnjaG.ID = ProizvodnjaS.IDGlave" & _
                                         " where ProizvodnjaG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and ProizvodnjaG.MT = " & CInt(cboMT.SelectedValue) & _
                                         " and ProizvodnjaG.Zakljuceno = 1 and ProizvodnjaG.Storno = 1" & _
                                         " Group by ProizvodnjaG.ID, ProizvodnjaG.MT, ProizvodnjaG.BrojProizvodnje, ProizvodnjaG.Godina, ProizvodnjaG.DatumStorno," & _
                                         " ProizvodnjaG.Napomena" & _
                                         " Order by ProizvodnjaG.MT, ProizvodnjaG.DatumZaklj", Nothing, True)
        ' Production documents are read from ProizvodnjaG and ProizvodnjaS, are written under the
        ' label SASTAVNICA, and use the 10-field layout of write-offs.
        Try
          ' Production documents of the chosen centre go to SASTAVNICA_ plus the centre.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\SASTAVNICA_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\SASTAVNICA_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\SASTAVNICA_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' Only production documents with at least one ProizvodnjaS line are counted, because the
          ' detail table is joined with an inner join.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' Fixed SASTAVNICA prefix. The all-centres branch uses ml_string 5316.
            lblStatus.Text = "SASTAVNICA " & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\SASTAVNICA_" & cboMT.SelectedValue & ".talvenor", True)
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5309 names the production file. The sales section below runs whether or not
          ' this one succeeded.
          XtraMessageBox.Show(MLString.ml_string(5309, "GREŠKA PRI KREIRANJU DATOTEKE SASTAVNICA_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos prometa
        dt = modSmartOffice.SelectResult(" Select MPRGlava.MT, MPRGlava.DatumRacuna as Datum, MPRPorezi.Stopa, SUM(MPRPorezi.Osnovica) as Osnovica, SUM(MPRPorezi.IznosPoreza) as IznosPorez," & _
                                         " SUM(MPRStavke.Kolicina * MPRStavke.Ambalaza) as IznosAmbalaza, SUM(MPRStavke.Iznos) as Iznos" & _
                                         " from MPRPorezi" & _
                                         " inner join MPRGlava on MPRGlava.ID = MPRPorezi.ID" & _
                                         " inner join MPRStavke on MPRGlava.ID = MPRStavke.ID and MPRPorezi.BrStavke = MPRStavke.BrStavke" & _
                                         " where MPRGlava.MT = " & CInt(cboMT.SelectedValue) & _
                                         " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " Group by MPRGlava.MT, MPRGlava.DatumRacuna, MPRPorezi.Stopa" & _
                                         " Order by MPRGlava.MT, MPRGlava.DatumRacuna, MPRPorezi.Stopa", Nothing, True)
        ' Sales are not exported per document. The query sums MPR tax rows per centre, receipt
        ' date (DatumRacuna) and tax rate, so one centre selling at Stopa 25 and Stopa 13 on one
        ' day gives two rows. Each tax row is paired with its item line through both ID and
        ' BrStavke. For example, two Stopa 25 rows with Osnovica 100 and 40 and tax 25 and 10 give
        ' Osnovica 140 and IznosPorez 35. There is no Zakljuceno or Storno test, so this file has
        ' no -STORNO rows. The range is applied to MPRGlava.Datum, while the date written out is
        ' DatumRacuna.
        Try
          ' Sales totals of the chosen centre go to PROMET_ plus the centre. Unlike every other
          ' file here, a record carries summed totals and has no document ID or label.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\PROMET_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\PROMET_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\PROMET_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' The row count is the number of distinct DatumRacuna and Stopa pairs, not of receipts.
          ' 300 receipts carrying 2 DatumRacuna values at 2 rates give at most 4 rows. If
          ' DatumRacuna holds a time of day, each distinct time forms a group of its own.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' ml_string 5310 supplies the PROMET prefix, and the all-centres branch uses the same
            ' lookup.
            lblStatus.Text = MLString.ml_string(5310, "PROMET ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\PROMET_" & cboMT.SelectedValue & ".talvenor", True)
              ' Seven fields per record, in the same tab-terminated format with no line break: MT,
              ' Datum, Stopa, Osnovica, IznosPorez, IznosAmbalaza, Iznos.
              sw.Write(dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Stopa") & vbTab & _
                       dt.Rows(i)("Osnovica") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5311 names the sales file. This is the last section of the filtered branch,
          ' and the Catch swallows the error, so the success message still follows.
          XtraMessageBox.Show(MLString.ml_string(5311, "GREŠKA PRI KREIRANJU DATOTEKE PROMET_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


      Else

        'prijenos primaka
        dt = modSmartOffice.SelectResult(" Select PrimkeG.ID,  'PRIMKA' as NazivDokumenta, PrimkeG.MT, PrimkeG.BrojPrimke as Broj, PrimkeG.Godina, PrimkeG.DatumZaklj as Datum, PrimkeG.Otpremnica as Napomena," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.PDVIznos) as IznosPorez," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.MPC) as Iznos," & _
                                         " PrimkeG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT, Adresar.Grad," & _
                                         " Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from PrimkeG" & _
                                         " inner join PrimkeS on PrimkeG.ID = PrimkeS.IDGlave" & _
                                         " inner join Adresar on PrimkeG.PartnerID = Adresar.ID" & _
                                         " where PrimkeG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and PrimkeG.Zakljuceno = 1" & _
                                         " Group by PrimkeG.ID, PrimkeG.MT, PrimkeG.BrojPrimke, PrimkeG.Godina, PrimkeG.DatumZaklj," & _
                                         " PrimkeG.Otpremnica, PrimkeG.PartnerID, Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa," & _
                                         " Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " UNION ALL" & _
                                         " Select PrimkeG.ID, 'PRIMKA-STORNO' as NazivDokumenta, PrimkeG.MT, PrimkeG.BrojPrimke as Broj, PrimkeG.Godina," & _
                                         " PrimkeG.DatumStorno as Datum, PrimkeG.Otpremnica as Napomena," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.Ambalaza) as IznosAmbalaza, SUM(PrimkeS.Kolicina * PrimkeS.PDVIznos) as IznosPorez," & _
                                         " SUM(PrimkeS.Kolicina * PrimkeS.MPC) as Iznos, PrimkeG.PartnerID, Adresar.NazivTvrtke as Partner," & _
                                         " Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava," & _
                                         " Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from PrimkeG inner join PrimkeS on PrimkeG.ID = PrimkeS.IDGlave inner join Adresar on PrimkeG.PartnerID = Adresar.ID" & _
                                         " where PrimkeG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and PrimkeG.Zakljuceno = 1 and PrimkeG.Storno = 1 Group by PrimkeG.ID, PrimkeG.MT, PrimkeG.BrojPrimke," & _
                                         " PrimkeG.Godina, PrimkeG.DatumStorno, PrimkeG.Otpremnica, PrimkeG.PartnerID, Adresar.NazivTvrtke," & _
                                         " Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax," & _
                                         " Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " Order by PrimkeG.MT, PrimkeG.DatumZaklj", Nothing, True)
        ' This is the receipt export with no MT filter. Every centre's receipts go into one file,
        ' and MT in the third field tells them apart.
        Try
          ' This branch runs with SelectedValue 0, so the delete and create touch only the
          ' all-centres receipts file. Per-centre files such as PRIMKA_3 or PRIMKA_12 from earlier
          ' filtered runs stay unchanged. Their contents may no longer match the matching records
          ' in the all-centres file.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\PRIMKA_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\PRIMKA_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\PRIMKA_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' The bar's range covers the receipts of every centre together. It runs once across the
          ' whole file and does not restart for each centre.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' The label uses the same ml_string 5301 prefix as the filtered receipts loop.
            lblStatus.Text = MLString.ml_string(5301, "PRIMKE ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            ' The records of all centres are appended to the one file in the order the query
            ' returns them.
            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\PRIMKA_" & cboMT.SelectedValue & ".talvenor", True)
              ' The record layout is identical to the per-centre receipts file, and only the set
              ' of rows differs. A reader can treat the all-centres file and a single-centre file
              ' the same way.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab & _
                       dt.Rows(i)("PartnerID") & vbTab & _
                       dt.Rows(i)("Partner") & vbTab & _
                       dt.Rows(i)("JMBG") & vbTab & _
                       dt.Rows(i)("OIB") & vbTab & _
                       dt.Rows(i)("Adresa") & vbTab & _
                       dt.Rows(i)("PTT") & vbTab & _
                       dt.Rows(i)("Grad") & vbTab & _
                       dt.Rows(i)("Drzava") & vbTab & _
                       dt.Rows(i)("Tel1") & vbTab & _
                       dt.Rows(i)("Fax") & vbTab & _
                       dt.Rows(i)("Email") & vbTab & _
                       dt.Rows(i)("Ziro1") & vbTab & _
                       dt.Rows(i)("Ziro2") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' The message uses the same ml_string 5302 text as the filtered branch, completed here
          ' with the all-centres file name.
          XtraMessageBox.Show(MLString.ml_string(5302, "GREŠKA PRI KREIRANJU DATOTEKE PRIMKA_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos povrata
        dt = modSmartOffice.SelectResult(" Select PovratG.ID, 'POVRAT' as NazivDokumenta, PovratG.MT, PovratG.BrojPovrata as Broj, PovratG.Godina, PovratG.DatumZaklj as Datum, PovratG.Napomena," & _
                                         " SUM(PovratS.Kolicina * PovratS.Ambalaza) as IznosAmbalaza, SUM(PovratS.Kolicina * PovratS.PDVIznos) as IznosPorez, SUM(PovratS.Kolicina * PovratS.MPC) as Iznos," & _
                                         " PovratG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax," & _
                                         " Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from PovratG inner join PovratS on PovratG.ID = PovratS.IDGlave inner join Adresar on PovratG.PartnerID = Adresar.ID" & _
                                         " where PovratG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and PovratG.Zakljuceno = 1" & _
                                         " Group by PovratG.ID, PovratG.MT, PovratG.BrojPovrata, PovratG.Godina, PovratG.DatumZaklj, PovratG.Napomena, PovratG.PartnerID," & _
                                         " Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax," & _
                                         " Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " UNION ALL" & _
                                         " Select PovratG.ID, 'POVRAT-STORNO' as NazivDokumenta, PovratG.MT, PovratG.BrojPovrata as Broj, PovratG.Godina," & _
                                         " PovratG.DatumStorno as Datum, PovratG.Napomena," & _
                                         " SUM(PovratS.Kolicina * PovratS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(PovratS.Kolicina * PovratS.PDVIznos) as IznosPorez," & _
                                         " SUM(PovratS.Kolicina * PovratS.MPC) as Iznos," & _
                                         " PovratG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT," & _
                                         " Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from PovratG" & _
                                         " inner join PovratS on PovratG.ID = PovratS.IDGlave" & _
                                         " inner join Adresar on PovratG.PartnerID = Adresar.ID" & _
                                         " where PovratG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and PovratG.Zakljuceno = 1 and PovratG.Storno = 1" & _
                                         " Group by PovratG.ID, PovratG.MT, PovratG.BrojPovrata, PovratG.Godina, PovratG.DatumStorno, PovratG.Napomena," & _
                                         " PovratG.PartnerID, Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava," & _
                                         " Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " Order by PovratG.MT, PovratG.DatumZaklj", Nothing, True)
        ' Returns for all centres, in the same 23-field layout as PRIMKA_0.talvenor.
        Try
          ' All-centres returns replace the POVRAT file of the previous all-centres run, and
          ' per-centre returns files are left as they are. A return cancelled in the range at any
          ' centre adds a POVRAT-STORNO record with positive amounts.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\POVRAT_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\POVRAT_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\POVRAT_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            lblStatus.Text = MLString.ml_string(5303, "POVRAT ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\POVRAT_" & cboMT.SelectedValue & ".talvenor", True)
              ' The 23 fields match the filtered returns file. MT in the third field is the only
              ' value that splits these records by centre afterwards.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab & _
                       dt.Rows(i)("PartnerID") & vbTab & _
                       dt.Rows(i)("Partner") & vbTab & _
                       dt.Rows(i)("JMBG") & vbTab & _
                       dt.Rows(i)("OIB") & vbTab & _
                       dt.Rows(i)("Adresa") & vbTab & _
                       dt.Rows(i)("PTT") & vbTab & _
                       dt.Rows(i)("Grad") & vbTab & _
                       dt.Rows(i)("Drzava") & vbTab & _
                       dt.Rows(i)("Tel1") & vbTab & _
                       dt.Rows(i)("Fax") & vbTab & _
                       dt.Rows(i)("Email") & vbTab & _
                       dt.Rows(i)("Ziro1") & vbTab & _
                       dt.Rows(i)("Ziro2") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5304 again names the returns file, and transfers in follow.
          XtraMessageBox.Show(MLString.ml_string(5304, "GREŠKA PRI KREIRANJU DATOTEKE POVRAT_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos medjuskladisnica ulaz
        dt = modSmartOffice.SelectResult(" Select MedjusklG.ID, 'MEĐUSKLADIŠNI ULAZ' as NazivDokumenta, MedjusklG.Dopremno as DopremnoMT, MedjusklG.Otpremno as OtpremnoMT, MedjusklG.RbMedjuskl as Broj, MedjusklG.Godina, MedjusklG.DatumZaklj as Datum, MedjusklG.Napomena," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.Ambalaza) as IznosAmbalaza, SUM(MedjusklS.Kolicina * MedjusklS.PDVIznos) as IznosPorez, SUM(MedjusklS.Kolicina * MedjusklS.MPC) as Iznos" & _
                                         " from MedjusklG inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave where MedjusklG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and MedjusklG.Zakljuceno = 1" & _
                                         " Group by MedjusklG.ID, MedjusklG.Dopremno, MedjusklG.Otpremno, MedjusklG.RbMedjuskl, MedjusklG.Godina, MedjusklG.DatumZaklj, MedjusklG.Napomena" & _
                                         " UNION ALL" & _
                                         " Select MedjusklG.ID, 'MEĐUSKLADIŠNI ULAZ-STORNO' as NazivDokumenta, MedjusklG.Dopremno as DopremnoMT, MedjusklG.Otpremno as OtpremnoMT, MedjusklG.RbMedjuskl as Broj," & _
                                         " MedjusklG.Godina, MedjusklG.DatumStorno as Datum, MedjusklG.Napomena," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.Ambalaza) as IznosAmbalaza, SUM(MedjusklS.Kolicina * MedjusklS.PDVIznos) as IznosPorez," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.MPC) as Iznos from MedjusklG" & _
                                         " inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave" & _
                                         " where MedjusklG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and MedjusklG.Zakljuceno = 1 and MedjusklG.Storno = 1 Group by MedjusklG.ID, MedjusklG.Dopremno, MedjusklG.Otpremno, MedjusklG.RbMedjuskl, MedjusklG.Godina," & _
                                         " MedjusklG.DatumStorno, MedjusklG.Napomena Order by MedjusklG.Dopremno, MedjusklG.DatumZaklj", Nothing, True)
        ' With no centre filter, the MSU and MSI queries differ only in their labels and ORDER BY.
        ' Every transfer in the range therefore appears in both MSU_0.talvenor and MSI_0.talvenor, once as
        ' ULAZ and once as IZLAZ, with both centre numbers in each record.
        Try
          ' The all-centres MSU file holds transfers in for every receiving centre in the range. A
          ' transfer from 3 into 12 that was also cancelled in the range gives one ULAZ record and
          ' one ULAZ-STORNO record with the same sums.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\MSU_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\MSU_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\MSU_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' Unless the data changes between the two queries, Maximum here equals the count the MSI
          ' loop below will get. Both all-centres transfer queries select the same documents under
          ' the same conditions.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' In this branch the MSU prefix goes through ml_string 5312.
            lblStatus.Text = MLString.ml_string(5312, "MSU ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\MSU_" & cboMT.SelectedValue & ".talvenor", True)
              ' The eleven fields match the per-centre MSU file. A transfer from 3 into 12 writes
              ' 12 then 3 in the third and fourth fields, both here and in the all-centres MSI
              ' file.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("DopremnoMT") & vbTab & _
                       dt.Rows(i)("OtpremnoMT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5305 names the MSU file. MSI below is written independently, so a failure
          ' here can leave the two all-centres transfer files unequal.
          XtraMessageBox.Show(MLString.ml_string(5305, "GREŠKA PRI KREIRANJU DATOTEKE MSU_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos medjuskladisnica izlaz
        dt = modSmartOffice.SelectResult(" Select MedjusklG.ID, 'MEĐUSKLADIŠNI IZLAZ' as NazivDokumenta, MedjusklG.Dopremno as DopremnoMT, MedjusklG.Otpremno as OtpremnoMT, MedjusklG.RbMedjuskl as Broj, MedjusklG.Godina, MedjusklG.DatumZaklj as Datum, MedjusklG.Napomena," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.Ambalaza) as IznosAmbalaza, SUM(MedjusklS.Kolicina * MedjusklS.PDVIznos) as IznosPorez, SUM(MedjusklS.Kolicina * MedjusklS.MPC) as Iznos" & _
                                         " from MedjusklG inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave where MedjusklG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and MedjusklG.Zakljuceno = 1" & _
                                         " Group by MedjusklG.ID, MedjusklG.Dopremno, MedjusklG.Otpremno, MedjusklG.RbMedjuskl, MedjusklG.Godina, MedjusklG.DatumZaklj,MedjusklG.Napomena" & _
                                         " UNION ALL" & _
                                         " Select MedjusklG.ID, 'MEĐUSKLADIŠNI IZLAZ-STORNO' as NazivDokumenta, MedjusklG.Dopremno as DopremnoMT, MedjusklG.Otpremno as OtpremnoMT, MedjusklG.RbMedjuskl as Broj," & _
                                         " MedjusklG.Godina, MedjusklG.DatumStorno as Datum, MedjusklG.Napomena," & _
                                         " SUM(MedjusklS.Kolicina * MedjusklS.Ambalaza) as IznosAmbalaza, SUM(MedjusklS.Kolicina * MedjusklS.PDVIznos) as IznosPorez, SUM(MedjusklS.Kolicina * MedjusklS.MPC) as Iznos" & _
                                         " from MedjusklG inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave" & _
                                         " where MedjusklG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and MedjusklG.Zakljuceno = 1 and MedjusklG.Storno = 1" & _
                                         " Group by MedjusklG.ID, MedjusklG.Dopremno, MedjusklG.Otpremno, MedjusklG.RbMedjuskl, MedjusklG.Godina, MedjusklG.DatumStorno, MedjusklG.Napomena" & _
                                         " Order by MedjusklG.Otpremno, MedjusklG.DatumZaklj", Nothing, True)
        ' Transfers out for all centres. The rows match those in MSU_0.talvenor and carry the IZLAZ
        ' labels.
        Try
          ' The all-centres MSI file is rebuilt from an empty file, as every other export is.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\MSI_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\MSI_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\MSI_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' ml_string 5313 supplies the MSI prefix in this branch.
            lblStatus.Text = MLString.ml_string(5313, "MSI ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\MSI_" & cboMT.SelectedValue & ".talvenor", True)
              ' Only the label in the second field tells an all-centres MSI record from the
              ' matching MSU record. The ID, both centre numbers and the three sums are the same.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("DopremnoMT") & vbTab & _
                       dt.Rows(i)("OtpremnoMT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5306 names the MSI file, and write-offs follow.
          XtraMessageBox.Show(MLString.ml_string(5306, "GREŠKA PRI KREIRANJU DATOTEKE MSI_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos otpisa
        dt = modSmartOffice.SelectResult(" Select OtpisG.ID, 'OTPIS' as NazivDokumenta, OtpisG.MT, OtpisG.BrojOtpisa as Broj, OtpisG.Godina, OtpisG.DatumZaklj as Datum, OtpisG.Napomena," & _
                                         " SUM(OtpisS.Kolicina * OtpisS.Ambalaza) as IznosAmbalaza, SUM(OtpisS.Kolicina * OtpisS.PDVIznos) as IznosPorez, SUM(OtpisS.Kolicina * OtpisS.MPC) as Iznos from OtpisG" & _
                                         " inner join OtpisS on OtpisG.ID = OtpisS.IDGlave where OtpisG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and OtpisG.Zakljuceno = 1" & _
                                         " Group by OtpisG.ID, OtpisG.MT, OtpisG.BrojOtpisa, OtpisG.Godina, OtpisG.DatumZaklj,OtpisG.Napomena" & _
                                         " UNION ALL" & _
                                         " Select OtpisG.ID, 'OTPIS-STORNO' as NazivDokumenta, OtpisG.MT, OtpisG.BrojOtpisa as Broj, OtpisG.Godina, OtpisG.DatumStorno as Datum, OtpisG.Napomena," & _
                                         " SUM(OtpisS.Kolicina * OtpisS.Ambalaza) as IznosAmbalaza, SUM(OtpisS.Kolicina * OtpisS.PDVIznos) as IznosPorez, SUM(OtpisS.Kolicina * OtpisS.MPC) as Iznos from OtpisG" & _
                                         " inner join OtpisS on OtpisG.ID = OtpisS.IDGlave where OtpisG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and OtpisG.Zakljuceno = 1 and OtpisG.Storno = 1  Group by OtpisG.ID, OtpisG.MT, OtpisG.BrojOtpisa, OtpisG.Godina, OtpisG.DatumStorno, OtpisG.Napomena" & _
                                         " Order by OtpisG.MT, OtpisG.DatumZaklj", Nothing, True)
        ' Write-offs for all centres, with MT in the third of the 10 fields.
        Try
          ' All-centres write-offs replace the previous all-centres OTPIS file. The records of
          ' different centres are told apart only by MT, since there is no partner block.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\OTPIS_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\OTPIS_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\OTPIS_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' ml_string 5314 supplies the OTPIS prefix in this branch.
            lblStatus.Text = MLString.ml_string(5314, "OTPIS ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\OTPIS_" & cboMT.SelectedValue & ".talvenor", True)
              ' Ten fields, with the tax sum ninth. A write-off with one line of 3 × PDVIznos 1.20
              ' writes IznosPorez 3.60.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5307 names the write-off file, and delivery notes follow.
          XtraMessageBox.Show(MLString.ml_string(5307, "GREŠKA PRI KREIRANJU DATOTEKE OTPIS_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos otpremnica
        dt = modSmartOffice.SelectResult(" Select OtpremnicaG.ID, 'OTPREMNICA' as NazivDokumenta, OtpremnicaG.MT, OtpremnicaG.Broj, OtpremnicaG.Godina, OtpremnicaG.DatumZaklj as Datum, OtpremnicaG.Napomena," & _
                                         " SUM(OtpremnicaS.Kolicina * OtpremnicaS.Ambalaza) as IznosAmbalaza, SUM(OtpremnicaS.Kolicina * OtpremnicaS.PDVIznos) as IznosPorez, SUM(OtpremnicaS.Kolicina * OtpremnicaS.MPC) as Iznos," & _
                                         " OtpremnicaG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID = OtpremnicaS.ID inner join Adresar on OtpremnicaG.PartnerID = Adresar.ID" & _
                                         " where OtpremnicaG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and OtpremnicaG.Zakljuceno = 1" & _
                                         " Group by OtpremnicaG.ID, OtpremnicaG.MT, OtpremnicaG.Broj, OtpremnicaG.Godina, OtpremnicaG.DatumZaklj, OtpremnicaG.Napomena, OtpremnicaG.PartnerID, Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " UNION ALL" & _
                                         " Select OtpremnicaG.ID, 'OTPREMNICA-STORNO' as NazivDokumenta, OtpremnicaG.MT, OtpremnicaG.Broj, OtpremnicaG.Godina, OtpremnicaG.DatumStorno as Datum, OtpremnicaG.Napomena," & _
                                         " SUM(OtpremnicaS.Kolicina * OtpremnicaS.Ambalaza) as IznosAmbalaza, SUM(OtpremnicaS.Kolicina * OtpremnicaS.PDVIznos) as IznosPorez, SUM(OtpremnicaS.Kolicina * OtpremnicaS.MPC) as Iznos," & _
                                         " OtpremnicaG.PartnerID, Adresar.NazivTvrtke as Partner, Adresar.MB as JMBG, Adresar.PB as OIB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email, Adresar.Ziro1, Adresar.Ziro2" & _
                                         " from OtpremnicaG inner join OtpremnicaS on OtpremnicaG.ID = OtpremnicaS.ID inner join Adresar on OtpremnicaG.PartnerID = Adresar.ID" & _
                                         " where OtpremnicaG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and OtpremnicaG.Zakljuceno = 1 and OtpremnicaG.Storno = 1" & _
                                         " Group by OtpremnicaG.ID, OtpremnicaG.MT, OtpremnicaG.Broj, OtpremnicaG.Godina, OtpremnicaG.DatumStorno, OtpremnicaG.Napomena, OtpremnicaG.PartnerID," & _
                                         " Adresar.NazivTvrtke, Adresar.MB, Adresar.PB, Adresar.Adresa, Adresar.PTT, Adresar.Grad, Adresar.Drzava, Adresar.Tel1, Adresar.Fax, Adresar.Email," & _
                                         " Adresar.Ziro1, Adresar.Ziro2" & _
                                         " Order by OtpremnicaG.MT, OtpremnicaG.DatumZaklj", Nothing, True)
        ' Delivery notes for all centres. Detail lines are again joined on OtpremnicaS.ID.
        Try
          ' All-centres delivery notes replace the previous all-centres OTPREMNICA file.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\OTPREMNICA_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\OTPREMNICA_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\OTPREMNICA_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' ml_string 5315 supplies the OTPREMNICA prefix in this branch.
            lblStatus.Text = MLString.ml_string(5315, "OTPREMNICA ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\OTPREMNICA_" & cboMT.SelectedValue & ".talvenor", True)
              ' The partner columns come through the join from the partner's Adresar row as it
              ' stands at export time. If a partner's address was edited after the note was
              ' closed, the record carries the new address.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab & _
                       dt.Rows(i)("PartnerID") & vbTab & _
                       dt.Rows(i)("Partner") & vbTab & _
                       dt.Rows(i)("JMBG") & vbTab & _
                       dt.Rows(i)("OIB") & vbTab & _
                       dt.Rows(i)("Adresa") & vbTab & _
                       dt.Rows(i)("PTT") & vbTab & _
                       dt.Rows(i)("Grad") & vbTab & _
                       dt.Rows(i)("Drzava") & vbTab & _
                       dt.Rows(i)("Tel1") & vbTab & _
                       dt.Rows(i)("Fax") & vbTab & _
                       dt.Rows(i)("Email") & vbTab & _
                       dt.Rows(i)("Ziro1") & vbTab & _
                       dt.Rows(i)("Ziro2") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5308 names the delivery-note file, and production follows.
          XtraMessageBox.Show(MLString.ml_string(5308, "GREŠKA PRI KREIRANJU DATOTEKE OTPREMNICA_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos sastavnica
        dt = modSmartOffice.SelectResult(" Select ProizvodnjaG.ID, 'SASTAVNICA' as NazivDokumenta, ProizvodnjaG.MT, ProizvodnjaG.BrojProizvodnje as Broj, ProizvodnjaG.Godina, ProizvodnjaG.DatumZaklj as Datum, ProizvodnjaG.Napomena," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.Ambalaza) as IznosAmbalaza, SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.PDVIznos) as IznosPorez, SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.MPC) as Iznos from ProizvodnjaG" & _
                                         " inner join ProizvodnjaS on ProizvodnjaG.ID = ProizvodnjaS.IDGlave where ProizvodnjaG.DatumZaklj between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and ProizvodnjaG.Zakljuceno = 1" & _
                                         " Group by ProizvodnjaG.ID, ProizvodnjaG.MT, ProizvodnjaG.BrojProizvodnje, ProizvodnjaG.Godina, ProizvodnjaG.DatumZaklj," & _
                                         " ProizvodnjaG.Napomena" & _
                                         " UNION ALL" & _
                                         " Select ProizvodnjaG.ID, 'SASTAVNICA-STORNO' as NazivDokumenta, ProizvodnjaG.MT, ProizvodnjaG.BrojProizvodnje as Broj," & _
                                         " ProizvodnjaG.Godina, ProizvodnjaG.DatumStorno as Datum, ProizvodnjaG.Napomena," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.Ambalaza) as IznosAmbalaza," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.PDVIznos) as IznosPorez," & _
                                         " SUM(ProizvodnjaS.Kolicina * ProizvodnjaS.MPC) as Iznos" & _
                                         " from ProizvodnjaG" & _
                                         " inner join ProizvodnjaS on ProizvodnjaG.ID = ProizvodnjaS.IDGlave" & _
                                         " where ProizvodnjaG.DatumStorno between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " and ProizvodnjaG.Zakljuceno = 1 and ProizvodnjaG.Storno = 1" & _
                                         " Group by ProizvodnjaG.ID, ProizvodnjaG.MT, ProizvodnjaG.BrojProizvodnje, ProizvodnjaG.Godina, ProizvodnjaG.DatumStorno," & _
                                         " ProizvodnjaG.Napomena" & _
                                         " Order by ProizvodnjaG.MT, ProizvodnjaG.DatumZaklj", Nothing, True)
        ' Production documents for all centres, in the 10-field SASTAVNICA layout.
        Try
          ' All-centres production documents replace the previous all-centres SASTAVNICA file.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\SASTAVNICA_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\SASTAVNICA_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\SASTAVNICA_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            ' ml_string 5316 supplies the SASTAVNICA prefix in this branch.
            lblStatus.Text = MLString.ml_string(5316, "SASTAVNICA ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\SASTAVNICA_" & cboMT.SelectedValue & ".talvenor", True)
              ' Ten fields, with MT third. Documents of two centres that share a Broj can be told
              ' apart by that field.
              sw.Write(dt.Rows(i)("ID") & vbTab & _
                       dt.Rows(i)("NazivDokumenta") & vbTab & _
                       dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Broj") & vbTab & _
                       dt.Rows(i)("Godina") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Napomena") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5309 names the production file, and the sales section follows.
          XtraMessageBox.Show(MLString.ml_string(5309, "GREŠKA PRI KREIRANJU DATOTEKE SASTAVNICA_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'prijenos prometa
        dt = modSmartOffice.SelectResult(" Select MPRGlava.MT, MPRGlava.DatumRacuna as Datum, MPRPorezi.Stopa, SUM(MPRPorezi.Osnovica) as Osnovica, SUM(MPRPorezi.IznosPoreza) as IznosPorez," & _
                                         " SUM(MPRStavke.Kolicina * MPRStavke.Ambalaza) as IznosAmbalaza, SUM(MPRStavke.Iznos) as Iznos" & _
                                         " from MPRPorezi" & _
                                         " inner join MPRGlava on MPRGlava.ID = MPRPorezi.ID" & _
                                         " inner join MPRStavke on MPRGlava.ID = MPRStavke.ID and MPRPorezi.BrStavke = MPRStavke.BrStavke" & _
                                         " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                         " Group by MPRGlava.MT, MPRGlava.DatumRacuna, MPRPorezi.Stopa" & _
                                         " Order by MPRGlava.MT, MPRGlava.DatumRacuna, MPRPorezi.Stopa", Nothing, True)
        ' Here the date test sits in the inner join's ON clause instead of a WHERE, and for an
        ' inner join that keeps the same rows. With no MT filter the grouping still splits by
        ' centre, so PROMET_0.talvenor holds one row per centre, receipt date and rate, with MT in the
        ' first field.
        Try
          ' All-centres sales totals replace the previous all-centres PROMET file.
          If My.Computer.FileSystem.FileExists(mSmartOfficeTalvenor & "\SYVEREL\PROMET_" & cboMT.SelectedValue & ".talvenor") Then
            My.Computer.FileSystem.DeleteFile(mSmartOfficeTalvenor & "\SYVEREL\PROMET_" & cboMT.SelectedValue & ".talvenor")
          End If

          Dim swExists As System.IO.FileStream
          swExists = System.IO.File.Create(mSmartOfficeTalvenor & "\SYVEREL\PROMET_" & cboMT.SelectedValue & ".talvenor")
          swExists.Flush()
          swExists.Close()

          ' There is one row per centre, DatumRacuna value and rate. 3 centres that sell at 2
          ' rates on 5 distinct DatumRacuna values give at most 30 rows here.
          prog.Maximum = dt.Rows.Count
          prog.Value = 0
          lblStatus.Text = ""

          For i As Integer = 0 To dt.Rows.Count - 1
            prog.Value = i
            lblStatus.Text = MLString.ml_string(5310, "PROMET ") & i & "/" & dt.Rows.Count
            Application.DoEvents()

            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\SYVEREL\PROMET_" & cboMT.SelectedValue & ".talvenor", True)
              ' MT comes first, since sales records carry no document ID, and the other six fields
              ' follow the order of the filtered sales file.
              sw.Write(dt.Rows(i)("MT") & vbTab & _
                       dt.Rows(i)("Datum") & vbTab & _
                       dt.Rows(i)("Stopa") & vbTab & _
                       dt.Rows(i)("Osnovica") & vbTab & _
                       dt.Rows(i)("IznosPorez") & vbTab & _
                       dt.Rows(i)("IznosAmbalaza") & vbTab & _
                       dt.Rows(i)("Iznos") & vbTab)
              sw.Close()
            End Using

          Next
        Catch ex As Exception
          ' ml_string 5311 names the sales file. This is the last section of the branch, so its
          ' failure still leads on to the success message.
          XtraMessageBox.Show(MLString.ml_string(5311, "GREŠKA PRI KREIRANJU DATOTEKE PROMET_") & cboMT.SelectedValue & ".talvenor" & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

      End If

      ' This point is reached whenever no query failed. File errors have already been shown by
      ' their own messages and do not stop the success message below.
      lblStatus.Text = ""
      ' The progress display is hidden before the success box opens, so the form looks as it did
      ' before the click while the user reads the message.
      lblStatus.Visible = False
      ' Value goes back to 0, so the bar starts empty the next time a run shows it.
      prog.Value = 0
      prog.Visible = False

      ' The success message is shown once, after all eight sections have run.
      XtraMessageBox.Show(MLString.ml_string(5317, "PRIJENOS PODATAKA ZA SYVEREL USPJEŠNO ZAVRŠEN !"), MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      ' A query failure lands here. The status label and bar are reset the same way as after
      ' success. Files finished before the failure stay on disk, and the files of the types not
      ' reached keep whatever an earlier run left in them.
      lblStatus.Text = ""
      ' As on the success path, the progress display is hidden before the error box opens.
      lblStatus.Visible = False
      prog.Value = 0
      prog.Visible = False

      ' ex.Message comes from the query or conversion that failed. The text does not say which
      ' section failed, so the dates of the files on disk are the clue to how far the run got.
      XtraMessageBox.Show(MLString.ml_string(5318, "GREŠKA PRI PRIJENOSU PODATAKA ZA SYVEREL !") & vbNewLine & vbNewLine & ex.Message, MLString.ml_string(5299, "PRIJENOS PODATAKA SYVEREL"), MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      ' XtraMessageBox.Show returns only after the user closes the box. The button is therefore
      ' enabled again only once the success or error message has been dismissed.
      btnPrijenosPodataka.Enabled = True
      ' With the picker enabled again, the user can choose another centre for the next run. This
      ' run's files stay in the folder under their centre-numbered names.
      cboMT.Enabled = True
    End Try
  End Sub

End Class
