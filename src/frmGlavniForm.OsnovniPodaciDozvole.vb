' Opens child windows from ribbon buttons on the main MDI form and lists the ribbon's items for
' inspection. Each click handler sets the target form's MdiParent to this form before calling
' Show, so the window opens inside the main frame. The dozvole routine walks ribbon pages, then
' groups, then item links, and writes one debug line per button or sub-menu entry.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bb_osnovni_podaci_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_osnovni_podaci.ItemClick
        frmPodaciKorisnika.MdiParent = Me
        frmPodaciKorisnika.Show()
    End Sub

    Private Sub bb_razlog_storna_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_razlog_storna.ItemClick
        frmRazloziStornoRacuna.MdiParent = Me
        frmRazloziStornoRacuna.Show()
    End Sub

    Private Sub bb_pregled_artikala_u_sustavu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_artikala_u_sustavu.ItemClick
        frmPregledArtikalauBazi.MdiParent = Me
        frmPregledArtikalauBazi.Show()
    End Sub

    Private Sub bb_uskladjenje_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_uskladjenje.ItemClick
        frmInventuraUskladjenjeUGO.MdiParent = Me
        frmInventuraUskladjenjeUGO.Show()
    End Sub

    Private Sub bb_uskladi_sankove_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_uskladi_sankove.ItemClick
        frmUskladjenjeSankova.MdiParent = Me
        frmUskladjenjeSankova.Show()
    End Sub


    Private Sub dozvole()
        For Each rpg As RibbonPage In dev_ribbon.Pages
            For Each rpgcg As RibbonPageGroup In rpg.Groups
                For Each bil As BarItemLink In rpgcg.ItemLinks
                    Dim bi As BarItem = bil.Item
                    ' Comparing the exact type name means subclasses of BarSubItem or
                    ' BarButtonItem match neither branch and are not printed.
                    If bi.GetType.FullName = "DevExpress.XtraBars.BarSubItem" Then
                        Dim bsi As BarSubItem = CType(bi, BarSubItem)
                        ' Only one level of sub-menu entries is listed; a sub-menu nested inside
                        ' another is printed as a single entry, not expanded.
                        For Each bil2 As BarItemLink In bsi.ItemLinks
                            ' Debug.Print output appears only in builds where the DEBUG constant
                            ' is defined.
                            Debug.Print("BSI: " & rpg.Text & " - " & rpgcg.Text & " - " & bil2.Item.Caption & " - " & bil2.Item.Name & " - " & bil2.Item.GetType.FullName)
                        Next
                    ElseIf bi.GetType.FullName = "DevExpress.XtraBars.BarButtonItem" Then
                        Debug.Print("BBI: " & rpg.Text & " - " & rpgcg.Text & " - " & bi.Name)
                    End If
                Next
            Next
        Next
    End Sub

End Class
