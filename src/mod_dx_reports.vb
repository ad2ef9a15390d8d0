' Builds one of a fixed set of DevExpress reports by name, binds it to a DataTable, fills
' whichever caption and company-detail labels its layout contains, and opens a maximized modal
' preview instead of printing directly. dx_ispis does this in one pass: pick the class, bind data,
' set labels, generate pages, preview. CreateReportByName is a separate helper that makes an
' XtraReport from a type name, optionally loaded from an assembly file; dx_ispis does not call it.
Option Explicit On

Imports DevExpress.XtraReports.UI

Module mod_dx_reports

    'ISPIS KALKULACIJE/IZLAZNICE ur/kp/is
    Public Sub dx_ispis(ByVal rpt As String, _
                        ByVal _dx_dt As DataTable, _
                        ByVal _subrpt1_dt As DataTable, _
                        ByVal _subrpt2_dt As DataTable, _
                        Optional ByVal _nazivReporta As String = "", _
                        Optional ByVal _nazivMT As String = "", _
                        Optional ByVal _nazivBrivovik As String = "", _
                        Optional ByVal _napomena As String = "")

        ' Paired with poruka_radim(True) at the end; the Try below catches every exception, so the
        ' closing call runs after both a successful preview and a reported error.
        poruka_radim(False)

        Try
            Dim rpt_dx As DevExpress.XtraReports.UI.XtraReport = Nothing

            ' An unknown name throws and ends as the message below, with no preview.
            Select Case rpt
                Case "xrpt_cjenik"
                    rpt_dx = New dx_rpt_cjenik
                Case "xrpt_kalo"
                    rpt_dx = New xrpt_kalo
                Case "xrptAkcijeArtikala"
                    rpt_dx = New xrptAkcijeArtikala
                Case Else
                    Throw New Exception("Pogrešan report !")

            End Select

            ' Any scripts stored in the report layout are then run as Visual Basic.
            rpt_dx.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
            ' A Nothing table fails on the next line with a null reference and ends in the same
            ' error message as an unknown report name.
            rpt_dx.DataSource = _dx_dt
            rpt_dx.DataMember = _dx_dt.TableName

            ' Every label below is set only when the layout has a control of that name, searched
            ' through nested bands because of the True argument, so one routine serves layouts
            ' with different label sets. The default empty parameter leaves this label blank.
            If Not IsNothing(rpt_dx.FindControl("NazivReporta", True)) Then rpt_dx.FindControl("NazivReporta", True).Text = _nazivReporta
            'dodatak na ovakav report (nazivi polja na dumbTabeli)
            If Not IsNothing(rpt_dx.FindControl("mTel", True)) Then rpt_dx.FindControl("mTel", True).Text = ml_string(89, "Telefon:")
            If Not IsNothing(rpt_dx.FindControl("mFax", True)) Then rpt_dx.FindControl("mFax", True).Text = ml_string(23, "Fax:")
            If Not IsNothing(rpt_dx.FindControl("mZiro", True)) Then rpt_dx.FindControl("mZiro", True).Text = ml_string(1298, "Žiro račun:")
            If Not IsNothing(rpt_dx.FindControl("mOIB", True)) Then rpt_dx.FindControl("mOIB", True).Text = ml_string(15, "OIB:")
            ' Unlike its neighbours, this caption is fixed text and does not go through ml_string.
            If Not IsNothing(rpt_dx.FindControl("mIBAN", True)) Then rpt_dx.FindControl("mIBAN", True).Text = "IBAN:"
            If Not IsNothing(rpt_dx.FindControl("mMT", True)) Then rpt_dx.FindControl("mMT", True).Text = ml_string(55, "Mjesto troška:")
            If Not IsNothing(rpt_dx.FindControl("mKasa", True)) Then rpt_dx.FindControl("mKasa", True).Text = ml_string(54, "Kasa:")

            If Not IsNothing(rpt_dx.FindControl("lbl_naziv_artikla", True)) Then rpt_dx.FindControl("lbl_naziv_artikla", True).Text = ml_string(120, "Naziv artikla")
            If Not IsNothing(rpt_dx.FindControl("mMPC1", True)) Then rpt_dx.FindControl("mMPC1", True).Text = ml_string(143, "MPC1")
            If Not IsNothing(rpt_dx.FindControl("mMPC2", True)) Then rpt_dx.FindControl("mMPC2", True).Text = ml_string(144, "MPC2")
            If Not IsNothing(rpt_dx.FindControl("mMPC3", True)) Then rpt_dx.FindControl("mMPC3", True).Text = ml_string(145, "MPC3")
            If Not IsNothing(rpt_dx.FindControl("mMPC4", True)) Then rpt_dx.FindControl("mMPC4", True).Text = ml_string(146, "MPC4")
            If Not IsNothing(rpt_dx.FindControl("mMPC5", True)) Then rpt_dx.FindControl("mMPC5", True).Text = ml_string(147, "MPC5")
            If Not IsNothing(rpt_dx.FindControl("mDatumOd", True)) Then rpt_dx.FindControl("mDatumOd", True).Text = ml_string(191, "Datum od")
            If Not IsNothing(rpt_dx.FindControl("mOtvorenaCjena", True)) Then rpt_dx.FindControl("mOtvorenaCjena", True).Text = ml_string(6377, "Otvorena cijena")

            ' From here to the notes label, the captions are fixed Croatian text with no ml_string
            ' lookup.
            If Not IsNothing(rpt_dx.FindControl("lbl_rb", True)) Then rpt_dx.FindControl("lbl_rb", True).Text = "RB"
            If Not IsNothing(rpt_dx.FindControl("lbl_jmj", True)) Then rpt_dx.FindControl("lbl_jmj", True).Text = "JMJ"
            If Not IsNothing(rpt_dx.FindControl("lbl_kolicina_pak", True)) Then rpt_dx.FindControl("lbl_kolicina_pak", True).Text = "Količina/pak"
            If Not IsNothing(rpt_dx.FindControl("lbl_udio_jmj", True)) Then rpt_dx.FindControl("lbl_udio_jmj", True).Text = "Udio JMJ"
            If Not IsNothing(rpt_dx.FindControl("lbl_kolicina", True)) Then rpt_dx.FindControl("lbl_kolicina", True).Text = "Količina"
            If Not IsNothing(rpt_dx.FindControl("lbl_cijena_pak", True)) Then rpt_dx.FindControl("lbl_cijena_pak", True).Text = "Cijena/pak"
            If Not IsNothing(rpt_dx.FindControl("lbl_nc", True)) Then rpt_dx.FindControl("lbl_nc", True).Text = "NC"
            If Not IsNothing(rpt_dx.FindControl("lbl_iznos", True)) Then rpt_dx.FindControl("lbl_iznos", True).Text = "Iznos"
            If Not IsNothing(rpt_dx.FindControl("lbl_rabat", True)) Then rpt_dx.FindControl("lbl_rabat", True).Text = "Rabat"
            If Not IsNothing(rpt_dx.FindControl("lbl_utrosak_u_periodu", True)) Then rpt_dx.FindControl("lbl_utrosak_u_periodu", True).Text = "Utrošak u periodu"
            If Not IsNothing(rpt_dx.FindControl("lbl_kalo_posto", True)) Then rpt_dx.FindControl("lbl_kalo_posto", True).Text = "Kalo %"
            If Not IsNothing(rpt_dx.FindControl("lbl_kalo", True)) Then rpt_dx.FindControl("lbl_kalo", True).Text = "Kalo"

            If Not IsNothing(rpt_dx.FindControl("lbl_napomena", True)) Then rpt_dx.FindControl("lbl_napomena", True).Text = "Napomena"
            ' The footer joins the ml_string text, the application version as major.minor.build,
            ' the machine name, the Windows user and the current time, in the form "day.month.year
            ' hour:minute:second" on a 24-hour clock.
            If Not IsNothing(rpt_dx.FindControl("rptInfo", True)) Then rpt_dx.FindControl("rptInfo", True).Text = ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss")
            ' These company details come from values held elsewhere in the program, not from the
            ' parameters.
            If Not IsNothing(rpt_dx.FindControl("NazivKorisnika", True)) Then rpt_dx.FindControl("NazivKorisnika", True).Text = mNazivKorisnika
            If Not IsNothing(rpt_dx.FindControl("AdresaKorisnika", True)) Then rpt_dx.FindControl("AdresaKorisnika", True).Text = mAdresaKorisnika
            If Not IsNothing(rpt_dx.FindControl("Tel", True)) Then rpt_dx.FindControl("Tel", True).Text = mTelefon
            If Not IsNothing(rpt_dx.FindControl("Fax", True)) Then rpt_dx.FindControl("Fax", True).Text = mFax
            If Not IsNothing(rpt_dx.FindControl("IBAN", True)) Then rpt_dx.FindControl("IBAN", True).Text = mIban
            If Not IsNothing(rpt_dx.FindControl("OIB", True)) Then rpt_dx.FindControl("OIB", True).Text = mOIBKorisnika
            If Not IsNothing(rpt_dx.FindControl("MT", True)) Then rpt_dx.FindControl("MT", True).Text = _nazivMT
            ' The Kasa label takes the _nazivBrivovik parameter.
            If Not IsNothing(rpt_dx.FindControl("Kasa", True)) Then rpt_dx.FindControl("Kasa", True).Text = _nazivBrivovik
            If Not IsNothing(rpt_dx.FindControl("_napomena", True)) Then rpt_dx.FindControl("_napomena", True).Text = _napomena
            ' Pages are generated here, after every label is filled, so the preview shows the
            ' final text.
            rpt_dx.CreateDocument()

            'ne ispisuje odmah nego ide na preview
            Using printTool As ReportPrintTool = New ReportPrintTool(rpt_dx)
                ' PreviewForm is cast to Form so the window can be maximized before the modal
                ' dialog opens; the Using block disposes the print tool once the dialog closes.
                CType(printTool.PreviewForm, Form).WindowState = FormWindowState.Maximized 'prozor na full screen SO...
                printTool.ShowPreviewDialog()
            End Using

        Catch ex As Exception
            ' Any failure above, including an unknown report name, is shown as a message box and
            ' not thrown to the caller.
            moj_msgbox(ex.Message, "Uuuups", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        poruka_radim(True)
    End Sub 'ISPIS KALKULACIJE/IZLAZNICE ur/kp/is

    ''' <summary>
    ''' With no assembly file, Type.GetType resolves the name from the calling assembly or the core
    ''' library unless it is assembly-qualified; with a file, the type is loaded from that path and
    ''' unwrapped. A missing type, a load error or an object that is not an XtraReport is rethrown
    ''' as FileNotFoundException with the original as inner exception. For example, an empty file
    ''' and the name "A.B" give "Unable to locate resource:.A.B".
    ''' </summary>
    Public Function CreateReportByName(ByRef sObjectName As String, Optional ByRef sAssemblyFile As String = "") As XtraReport
        Try
            If sAssemblyFile = "" Then Return CType(Activator.CreateInstance(Type.GetType(sObjectName)), XtraReport)
            Return CType(Activator.CreateInstanceFrom(sAssemblyFile, sObjectName).Unwrap(), XtraReport)
        Catch ex As Exception
            Throw New System.IO.FileNotFoundException("Unable to locate resource:" & sAssemblyFile & "." & sObjectName, ex)
        End Try

    End Function


End Module
