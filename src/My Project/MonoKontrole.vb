''' <summary>
''' What Mono's Windows Forms does otherwise than Windows with the screens' number fields and grids,
''' mended for every screen by one message filter that the startup form installs:
''' - A NumericUpDown marks typed text as the user's (UpDownBase.UserEdit), so that reading Value
'''   parses it as on Windows, only when its text box's TextChanged finds ChangingText off;
'''   UpdateEditText turns ChangingText on and leaves it on when the text it writes is the one
'''   already there, so the next typed change is not marked and a KeyDown or Leave handler reads
'''   the old Value. A key pressed in a number field turns ChangingText off first.
''' - A NumericUpDown's text box is docked before its buttons, so it lies under them and a number
'''   aligned right is hidden. At the field's first paint it is docked after them; not at the text
'''   box's own paint, for a window resized while its paint is handled is never painted again (it
'''   kept its first text, and after a scroll the pixels of what stood there before).
''' - A grid raises CellEnter for the cell it makes current (when bound, when clicked) before it
'''   selects that cell's row, so a CellEnter handler that reads SelectedRows finds none, where
'''   Windows has selected it. At a grid's paint a handler that selects the row of a grid that
'''   selects whole rows and has none selected is put before the screen's CellEnter handlers.
''' - A grid cell draws its text only when the whole line fits between its borders, so rows of the
'''   height that the layouts give for Tahoma 8.25 (16, 17) show no text in the font that stands in
'''   for Tahoma here. At a grid's first paint its rows get the height of its cells' text line.
''' - A TabControl whose selected page is taken out and put back (a screen ordering its pages)
'''   keeps that page selected but hidden (TabPage.Visible does not change it: the TabControl shows
'''   its pages with TabPage.SetVisible), so its grid is not seen. At its next paint it is shown.
'''   A TabControl with no page selected (the report viewer taking its pages out) or with its
'''   selected index past its pages (its selected page being taken out) has none to show.
''' - A grid cell of no declared type (ValueType Object) keeps the text typed into it as a string on
'''   Windows; Mono parses it with the converter of the value the cell holds, so "0,15" typed over
'''   an Integer 0 is refused, the cell stays in edit with its old value, and clearing the grid's
'''   rows then fails. While its text box is shown or typed in, such a cell holds its value as text.
''' - A click makes a control its form's active control but gives it the focus only while the
'''   form's top-level window holds the focus, which none does once the window that held it has
'''   closed (a wait form), so typed keys go nowhere; Windows gives a clicked control the focus. A
'''   control of a form clicked while that form holds no focus is given it.
''' </summary>
Friend Class MonoKontrole
    Implements IMessageFilter

    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_PAINT As Integer = &HF
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Shared ReadOnly mChangingText As Reflection.PropertyInfo = GetType(UpDownBase).GetProperty("ChangingText", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
    Private Shared ReadOnly mPrikaziKarticu As Reflection.MethodInfo = GetType(TabPage).GetMethod("SetVisible", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
    Private Shared mUkljuceno As Boolean = False
    Private Shared ReadOnly mDogadaji As Reflection.PropertyInfo = GetType(ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
    Private Shared ReadOnly mUlazUCeliju As Object = GetType(DataGridView).GetField("CellEnterEvent", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
    Private Shared ReadOnly mOdaberiRedak As New DataGridViewCellEventHandler(AddressOf OdaberiRedak)

    Public Shared Sub Ukljuci()
        If mUkljuceno Then Exit Sub
        mUkljuceno = True
        Application.AddMessageFilter(New MonoKontrole)
    End Sub

    ''' <summary>The height of a grid row that shows its cells' text: the line, the cell's padding and its borders.</summary>
    Public Shared Function VisinaRetka(mreza As DataGridView) As Integer
        Return TextRenderer.MeasureText("Ag", If(mreza.DefaultCellStyle.Font, mreza.Font)).Height + mreza.DefaultCellStyle.Padding.Vertical + 4
    End Function

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_PAINT AndAlso m.Msg <> WM_LBUTTONDOWN Then Return False
        Dim kontrola As Control = Control.FromHandle(m.HWnd)
        If kontrola Is Nothing Then Return False
        If m.Msg = WM_LBUTTONDOWN Then
            Dim forma As Form = kontrola.FindForm()
            If forma IsNot Nothing AndAlso kontrola.CanSelect AndAlso Not forma.ContainsFocus Then kontrola.Focus()
            Return False
        End If
        If TypeOf kontrola.Parent Is NumericUpDown AndAlso TypeOf kontrola Is TextBox Then
            If m.Msg = WM_KEYDOWN Then mChangingText.SetValue(kontrola.Parent, False)
        ElseIf m.Msg = WM_PAINT AndAlso TypeOf kontrola Is NumericUpDown AndAlso TypeOf kontrola.Controls(1) Is TextBox Then
            ' At the field's paint, not its text box's: a window resized while its own paint is handled
            ' stays marked as waiting for a paint that is never queued, so it is never painted again.
            kontrola.Controls(1).BringToFront()
            ' The text box places a number aligned right by the width it had when the text was set.
            Dim polje As NumericUpDown = CType(kontrola, NumericUpDown)
            Dim poravnanje As HorizontalAlignment = polje.TextAlign
            polje.TextAlign = HorizontalAlignment.Left
            polje.TextAlign = poravnanje
        ElseIf TypeOf kontrola Is DataGridViewTextBoxEditingControl Then
            Dim mreza As DataGridView = CType(kontrola, DataGridViewTextBoxEditingControl).EditingControlDataGridView
            If mreza IsNot Nothing AndAlso mreza.IsCurrentCellInEditMode AndAlso mreza.CurrentCell.ValueType Is GetType(Object) Then
                Dim vrijednost As Object = mreza.CurrentCell.Value
                If vrijednost IsNot Nothing AndAlso TypeOf vrijednost IsNot String Then mreza.CurrentCell.Value = vrijednost.ToString()
            End If
        ElseIf m.Msg = WM_PAINT AndAlso TypeOf kontrola Is TabControl Then
            ' No page selected (a report viewer taking its pages out), or the selected one being taken out.
            Dim kartice As TabControl = CType(kontrola, TabControl)
            If kartice.SelectedIndex < 0 OrElse kartice.SelectedIndex >= kartice.TabCount Then Return False
            Dim kartica As TabPage = kartice.SelectedTab
            If Not kartica.Visible Then mPrikaziKarticu.Invoke(kartica, {True})
        ElseIf m.Msg = WM_PAINT AndAlso TypeOf kontrola Is DataGridView Then
            Dim mreza As DataGridView = CType(kontrola, DataGridView)
            Dim visina As Integer = VisinaRetka(mreza)
            If mreza.RowTemplate.Height < visina Then
                mreza.RowTemplate.Height = visina
                For Each redak As DataGridViewRow In mreza.Rows
                    If redak.Height < visina Then redak.Height = visina
                Next
            End If
            Dim dogadaji As ComponentModel.EventHandlerList = CType(mDogadaji.GetValue(mreza), ComponentModel.EventHandlerList)
            Dim rukovatelji As [Delegate] = dogadaji(mUlazUCeliju)
            If rukovatelji IsNot Nothing AndAlso Not rukovatelji.GetInvocationList()(0).Equals(mOdaberiRedak) Then dogadaji(mUlazUCeliju) = [Delegate].Combine(mOdaberiRedak, [Delegate].RemoveAll(rukovatelji, mOdaberiRedak))
        End If
        Return False
    End Function

    Private Shared Sub OdaberiRedak(sender As Object, e As DataGridViewCellEventArgs)
        Dim mreza As DataGridView = CType(sender, DataGridView)
        If mreza.SelectionMode = DataGridViewSelectionMode.FullRowSelect AndAlso mreza.SelectedRows.Count = 0 Then mreza.Rows(e.RowIndex).Selected = True
    End Sub

End Class
