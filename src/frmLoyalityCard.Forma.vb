' Sets up the form when it loads and releases the serial port when it closes. On load, the saved
' "RFIDCitac" setting chooses which port entry is preselected and whether the port controls and
' the read button are shown. The mSmartLoySRV flag decides whether the server info button is
' visible.
Imports SmartOffice.clsConstants
Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Management
Imports SmartSRVConector
Imports OpenNETCF.IO.Ports
Imports RawPrint

Partial Public Class frmLoyalityCard
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Forma"

    ''' <summary>
    ''' Closing the form always calls CloseMySerialPort, so the port is released when the form goes.
    ''' </summary>
    Private Sub frmLoyalityCard_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CloseMySerialPort()
    End Sub

    Private Sub frmLoyalityCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboRFIDPort.SelectedIndex = 0
        cboCijena.SelectedIndex = 0
        ' Values 1, 2 and 5 preselect port entries 4, 6 and 0 and show the controls; any other
        ' value, including the default "0", hides them.
        If GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "1" Then
            cboRFIDPort.SelectedIndex = 4
            cboRFIDPort.Visible = True
            btnProcitajRFID.Visible = True
            lblPort.Visible = True
        ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "2" Then
            cboRFIDPort.SelectedIndex = 6
            cboRFIDPort.Visible = True
            btnProcitajRFID.Visible = True
            lblPort.Visible = True
        ElseIf GetSetting("Bratenex", "OM", "RFIDCitac", "0") = "5" Then
            cboRFIDPort.SelectedIndex = 0
            cboRFIDPort.Visible = True
            btnProcitajRFID.Visible = True
            lblPort.Visible = True
        Else
            cboRFIDPort.Visible = False
            btnProcitajRFID.Visible = False
            lblPort.Visible = False
        End If
        'SmartLoySRV
        If mSmartLoySRV Then
            btn_LoySRVInfo.Visible = True
        Else
            btn_LoySRVInfo.Visible = False
        End If
        PrikaziPlacanja()
        ' These clears run after PrikaziPlacanja, so any selection left in either grid at that
        ' point is dropped.
        dgv.ClearSelection()
        dgLoyalityCard.ClearSelection()
        cboVrstaDodatnogPopusta.SelectedIndex = 0
        rbLoyalityCard.Checked = True
    End Sub

#End Region

End Class
