' Shows a Crystal Reports document in a viewer and can export it to a PDF in the temp folder, then
' open an email-address dialog with that file. Load hides the send button unless permission 373 is
' granted, and it records the working directory, which closing restores if it has changed.
Imports System.IO
Imports System.IO.Directory
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmCR
    Dim myDirectory As String = CurrentDirectory

    Dim cryRpt As New ReportDocument

    Dim pdfFile As String

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click

        Try

            cryRpt = CType(CrystalReportViewer1.ReportSource, ReportDocument)
            ' The file name is the report class name after its first dot, an underscore, the day
            ' in dd-MM-yyyy form, then .pdf. For class A.Cjenik it starts with Cjenik_. With no
            ' dot, IndexOf gives -1, so the whole name is kept.
            pdfFile = System.IO.Path.GetTempPath & cryRpt.GetClassName().Substring(cryRpt.GetClassName().IndexOf(".") + 1) & "_" & Format(Date.Now, "dd-MM-yyyy") & ".pdf"

            ' The same report on the same day maps to the same path, so an earlier export still
            ' held open stops the send without a message.
            If (FileInUse(pdfFile)) Then Exit Sub

            Dim reportOptions As New DiskFileDestinationOptions()

            Dim formatOptions As New PdfRtfWordFormatOptions()

            reportOptions.DiskFileName = pdfFile

            With cryRpt.ExportOptions

                .ExportDestinationType = ExportDestinationType.DiskFile

                .ExportFormatType = ExportFormatType.PortableDocFormat

                .DestinationOptions = reportOptions

                .FormatOptions = formatOptions

            End With

            cryRpt.Export()

            Using f As New frmOdabirEmailAdrese(pdfFile, MLString.ml_string(3686, "Slanje pregleda mail-om "), mNazivKorisnika & " " & Date.Now.ToString, "")
                f.ShowDialog()
            End Using

        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try


    End Sub


    Private Sub frmCR_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        If CurrentDirectory <> myDirectory Then
            SetCurrentDirectory(myDirectory)
        End If

    End Sub

    Private Sub frmCR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If DozvolaOK(373, gUserID, False) = True Then
            btnSendEmail.Visible = True
        Else
            btnSendEmail.Visible = False
        End If

        myDirectory = CurrentDirectory

    End Sub

    Private Sub frmCR_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        poruka_radim(True, "", "")
    End Sub

End Class
