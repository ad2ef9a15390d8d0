''' <summary>
''' Number fields under Mono. A NumericUpDown marks the text typed into it as the user's
''' (UpDownBase.UserEdit), so that reading Value parses it as on Windows, only when its text box's
''' TextChanged finds ChangingText off; UpdateEditText turns ChangingText on and leaves it on when
''' the text it writes is the one already there, so the next typed change is not marked and a
''' KeyDown or Leave handler reads the old Value. Installed once by the startup form: a key pressed
''' in a number field turns ChangingText off before the key changes the text.
''' </summary>
Friend Class BrojcanaPolja
    Implements IMessageFilter

    Private Const WM_KEYDOWN As Integer = &H100
    Private Shared ReadOnly mChangingText As Reflection.PropertyInfo = GetType(UpDownBase).GetProperty("ChangingText", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
    Private Shared mUkljuceno As Boolean = False

    Public Shared Sub Ukljuci()
        If mUkljuceno Then Exit Sub
        mUkljuceno = True
        Application.AddMessageFilter(New BrojcanaPolja)
    End Sub

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If m.Msg = WM_KEYDOWN Then
            Dim polje As Control = Control.FromHandle(m.HWnd)
            If polje IsNot Nothing AndAlso TypeOf polje.Parent Is NumericUpDown Then mChangingText.SetValue(polje.Parent, False)
        End If
        Return False
    End Function

End Class
