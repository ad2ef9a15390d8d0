''' <summary>
''' The window of the main window's "Pomoćne funkcije" command (page Pomoćne funkcije, group Razno).
''' Nothing in the program tells what it holds: it is referred to only by that command, which
''' opens it as an MDI child, so it is kept here as the empty window the command opens.
''' </summary>
Public Class frmBratenex

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
    End Sub

End Class
