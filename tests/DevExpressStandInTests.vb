Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports Xunit

''' <summary>The DevExpress stand-in: the ribbon's commands and the message box's answer.</summary>
Public Class DevExpressStandInTests

    <Fact>
    Public Sub RibbonEntryRaisesItemClickWithItsItemAndHiddenItemCannotBeClicked()
        Using form As New RibbonForm(), ribbon As New RibbonControl()
            Dim page As New RibbonPage("Matični podaci")
            Dim group As New RibbonPageGroup("Adresari")
            Dim item As New BarButtonItem With {.Caption = "Adresar"}
            ribbon.Items.Add(item)
            ribbon.Pages.Add(page)
            page.Groups.Add(group)
            group.ItemLinks.Add(item)
            form.Controls.Add(ribbon)
            Dim clicked As New List(Of BarItem)
            ' Stores the item reported in the event arguments, so the later assertions check both
            ' how many clicks arrived and which item they named.
            AddHandler item.ItemClick, Sub(sender, e) clicked.Add(e.Item)

            ' The page and group are menus; the command is an entry of the group's menu.
            Dim menu As MenuStrip = ribbon.Controls.OfType(Of MenuStrip)().Single()
            Dim pageEntry As ToolStripMenuItem = CType(menu.Items(0), ToolStripMenuItem)
            Dim groupEntry As ToolStripMenuItem = CType(pageEntry.DropDownItems(0), ToolStripMenuItem)
            Dim entry As ToolStripItem = groupEntry.DropDownItems(0)
            Assert.Equal("Adresar", entry.Text)
            entry.PerformClick()
            Assert.Same(item, clicked.Single())

            ' After the item is hidden, the list must still hold one click: neither the
            ' unavailable menu entry nor the item's own PerformClick may raise ItemClick again.
            item.Visibility = BarItemVisibility.Never
            Assert.False(entry.Available)
            entry.PerformClick()
            item.PerformClick()
            Assert.Single(clicked)
        End Using
    End Sub

    <Fact>
    Public Sub XtraMessageBoxReturnsTheButtonPressed()
        Dim answer As EventHandler = Sub(dialog, e)
                                         Dim no As Button = AllButtons(CType(dialog, Form)).Single(Function(b) b.DialogResult = DialogResult.No)
                                         no.PerformClick()
                                     End Sub
        ' DialogShown is Shared, so the handler is removed in Finally; if it stayed attached, it
        ' would press No in every later message box of the test run.
        AddHandler XtraMessageBox.DialogShown, answer
        Try
            Dim result As DialogResult = XtraMessageBox.Show("JESTE LI SIGURNI ?", "Brisanje", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Assert.Equal(DialogResult.No, result)
        Finally
            RemoveHandler XtraMessageBox.DialogShown, answer
        End Try
    End Sub

    Private Shared Function AllButtons(parent As Control) As IEnumerable(Of Button)
        ' Walks the whole control tree, because the buttons may sit inside panels instead of
        ' directly on the dialog form.
        Return parent.Controls.OfType(Of Button)().Concat(parent.Controls.Cast(Of Control)().SelectMany(Function(c) AllButtons(c)))
    End Function

End Class
