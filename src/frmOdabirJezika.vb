' Lets the user pick the program's language: each button saves a numeric code in the per-user
' settings under section "Param", key "Jezik", copies the same number into the global gJezik,
' switches the current thread's culture and UI culture, and closes the form. The codes are 0
' Croatian, 1 Bosnian, 2 Slovenian, 3 Serbian, 4 English and 5 Romanian.
Imports System.Globalization


Public Class frmOdabirJezika


    Private Sub btnCroatian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCroatian.Click
        ' The code is saved as text, while gJezik gets the same value as a number, so the stored
        ' and in-memory choices match.
        SaveSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "0")
        gJezik = 0
        ' Culture changes here affect only the thread running this handler.
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("hr-HR")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("hr-HR")
        Me.Close()
    End Sub

    Private Sub btnBosnian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBosnian.Click
        SaveSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "1")
        gJezik = 1
        ' Bosnian reuses the hr-HR culture, so formatting matches Croatian and only code 1 tells
        ' them apart.
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("hr-HR")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("hr-HR")
        Me.Close()
    End Sub

    Private Sub btnSlovenian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSlovenian.Click
        SaveSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "2")
        gJezik = 2
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("sl-SI")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("sl-SI")
        Me.Close()
    End Sub

    Private Sub btnSerbian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerbian.Click
        SaveSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "3")
        gJezik = 3
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("sr-Latn")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("sr-Latn")
        Me.Close()
    End Sub

    Private Sub btnEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnglish.Click
        SaveSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "4")
        gJezik = 4
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")
        Me.Close()
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' postavi_boje receives this form, and its return value becomes the background colour.
        Me.BackColor = postavi_boje(Me)
        ' This replaces the localizer that DevExpress editors use with a new MsgBoxLocalizer.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
        
    End Sub

    Private Sub btnRomanian_Click(sender As System.Object, e As System.EventArgs) Handles btnRomanian.Click
        SaveSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "5")
        gJezik = 5
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("ro-RO")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("ro-RO")
        Me.Close()
    End Sub
End Class
