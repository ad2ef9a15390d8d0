' Stand-in for DevExpress (XtraEditors): the forms, message box, buttons, labels and editors the
' program calls, each on the matching plain Windows Forms class.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>The program's forms: a plain Form with the look-and-feel settings the designers set.</summary>
    Public Class XtraForm
        Inherits Form

        Private ReadOnly mLookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel()
        Private ReadOnly mAppearance As New DevExpress.Utils.AppearanceObject(Me)

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property LookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel
            Get
                Return mLookAndFeel
            End Get
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
            Get
                Return mAppearance
            End Get
        End Property
    End Class

    Public Enum ImageLocation
        [Default]
        TopCenter
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomCenter
    End Enum

    ''' <summary>A Button; ImageLocation places the image as the designers ask.</summary>
    Public Class SimpleButton
        Inherits Button

        Private mImageLocation As ImageLocation = ImageLocation.Default

        Public Property ImageLocation As ImageLocation
            Get
                Return mImageLocation
            End Get
            Set(value As ImageLocation)
                mImageLocation = value
                Select Case value
                    Case ImageLocation.TopCenter
                        ImageAlign = ContentAlignment.TopCenter
                        TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageLocation.BottomCenter
                        ImageAlign = ContentAlignment.BottomCenter
                        TextImageRelation = TextImageRelation.TextAboveImage
                    Case ImageLocation.MiddleLeft
                        ImageAlign = ContentAlignment.MiddleLeft
                        TextImageRelation = TextImageRelation.ImageBeforeText
                    Case ImageLocation.MiddleRight
                        ImageAlign = ContentAlignment.MiddleRight
                        TextImageRelation = TextImageRelation.TextBeforeImage
                    Case Else
                        ImageAlign = ContentAlignment.MiddleCenter
                        TextImageRelation = TextImageRelation.Overlay
                End Select
            End Set
        End Property
    End Class

    ''' <summary>A Label.</summary>
    Public Class LabelControl
        Inherits Label
    End Class

    ''' <summary>A GroupBox with its caption as Text.</summary>
    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A DateTimePicker whose EditValue is the chosen date.</summary>
    Public Class DateEdit
        Inherits DateTimePicker

        Private ReadOnly mProperties As New RepositoryItemDateEdit()

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub

        ''' <summary>
        ''' These settings are only held, and none of their values reach the picker, whereas the
        ''' DevExpress DateEdit takes its behaviour from Properties.
        ''' </summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return mProperties
            End Get
        End Property

        ''' <summary>
        ''' The getter always returns the picker's Date and never Nothing; setting Nothing or DBNull
        ''' leaves the previous date in place, whereas the DevExpress DateEdit accepts a null
        ''' EditValue and shows an empty editor.
        ''' </summary>
        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                If v Is Nothing OrElse v Is DBNull.Value Then Return
                Value = CDate(v)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The message box: a plain dialog whose button captions come from Localizer.Active, so the
    ''' program's MsgBoxLocalizer names them. Show returns the button pressed.
    ''' </summary>
    Public NotInheritable Class XtraMessageBox

        ''' <summary>Raised with the dialog as sender once it is on screen (lets a test answer it).</summary>
        Public Shared Event DialogShown As EventHandler

        Private Sub New()
        End Sub

        Public Shared Function Show(text As String) As DialogResult
            Return Show(Nothing, text, "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return Show(Nothing, text, caption, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return Show(Nothing, text, caption, buttons, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(Nothing, text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Return Show(Nothing, text, caption, buttons, icon, defaultButton)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String) As DialogResult
            Return Show(owner, text, "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String) As DialogResult
            Return Show(owner, text, caption, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return Show(owner, text, caption, buttons, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return Show(owner, text, caption, buttons, icon, MessageBoxDefaultButton.Button1)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton) As DialogResult
            Using dlg As New MessageDialog(text, caption, buttons, icon, defaultButton)
                AddHandler dlg.Shown, Sub(s, e) RaiseEvent DialogShown(dlg, EventArgs.Empty)
                If owner Is Nothing Then Return dlg.ShowDialog()
                Return dlg.ShowDialog(owner)
            End Using
        End Function

        Private Class MessageDialog
            Inherits Form

            Public Sub New(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton)
                Me.Text = caption
                FormBorderStyle = FormBorderStyle.FixedDialog
                MinimizeBox = False
                MaximizeBox = False
                ShowInTaskbar = False
                StartPosition = FormStartPosition.CenterScreen
                AutoSize = True
                AutoSizeMode = AutoSizeMode.GrowAndShrink

                Dim layout As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 2, .Padding = New Padding(12)}
                Dim picture As New PictureBox With {.SizeMode = PictureBoxSizeMode.AutoSize}
                Select Case icon
                    Case MessageBoxIcon.Error : picture.Image = SystemIcons.Error.ToBitmap()
                    Case MessageBoxIcon.Question : picture.Image = SystemIcons.Question.ToBitmap()
                    Case MessageBoxIcon.Exclamation : picture.Image = SystemIcons.Exclamation.ToBitmap()
                    Case MessageBoxIcon.Information : picture.Image = SystemIcons.Information.ToBitmap()
                End Select
                layout.Controls.Add(picture, 0, 0)
                layout.Controls.Add(New Label With {.Text = text, .AutoSize = True, .MaximumSize = New Size(600, 0), .Margin = New Padding(8)}, 1, 0)

                Dim row As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.LeftToRight, .Anchor = AnchorStyles.Right}
                Dim results As DialogResult()
                Select Case buttons
                    Case MessageBoxButtons.OKCancel : results = {DialogResult.OK, DialogResult.Cancel}
                    Case MessageBoxButtons.AbortRetryIgnore : results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
                    Case MessageBoxButtons.YesNoCancel : results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                    Case MessageBoxButtons.YesNo : results = {DialogResult.Yes, DialogResult.No}
                    Case MessageBoxButtons.RetryCancel : results = {DialogResult.Retry, DialogResult.Cancel}
                    Case Else : results = {DialogResult.OK}
                End Select
                For i As Integer = 0 To results.Length - 1
                    Dim b As New Button With {.Text = ButtonText(results(i)), .DialogResult = results(i), .AutoSize = True}
                    row.Controls.Add(b)
                    If i = CInt(defaultButton) \ &H100 Then AcceptButton = b
                Next
                If AcceptButton Is Nothing Then AcceptButton = CType(row.Controls(0), IButtonControl)
                If results.Contains(DialogResult.Cancel) Then CancelButton = CType(row.Controls(Array.IndexOf(results, DialogResult.Cancel)), IButtonControl)
                layout.Controls.Add(row, 0, 1)
                layout.SetColumnSpan(row, 2)
                Controls.Add(layout)
            End Sub

            Private Shared Function ButtonText(result As DialogResult) As String
                Dim loc As DevExpress.Utils.Localization.XtraLocalizer(Of StringId) = Localizer.Active
                Select Case result
                    Case DialogResult.Yes : Return loc.GetLocalizedString(StringId.XtraMessageBoxYesButtonText)
                    Case DialogResult.No : Return loc.GetLocalizedString(StringId.XtraMessageBoxNoButtonText)
                    Case DialogResult.Cancel : Return loc.GetLocalizedString(StringId.XtraMessageBoxCancelButtonText)
                    Case DialogResult.Ignore : Return loc.GetLocalizedString(StringId.XtraMessageBoxIgnoreButtonText)
                    Case DialogResult.Retry : Return loc.GetLocalizedString(StringId.XtraMessageBoxRetryButtonText)
                    Case DialogResult.Abort : Return loc.GetLocalizedString(StringId.XtraMessageBoxAbortButtonText)
                    Case Else : Return loc.GetLocalizedString(StringId.XtraMessageBoxOkButtonText)
                End Select
            End Function
        End Class
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    ''' <summary>The ids of the editors' texts that a localizer may replace.</summary>
    Public Enum StringId
        XtraMessageBoxOkButtonText
        XtraMessageBoxCancelButtonText
        XtraMessageBoxYesButtonText
        XtraMessageBoxNoButtonText
        XtraMessageBoxAbortButtonText
        XtraMessageBoxRetryButtonText
        XtraMessageBoxIgnoreButtonText
    End Enum

    ''' <summary>The editors' texts; Active is the localizer in use (the program sets its own).</summary>
    Public Class Localizer
        Inherits DevExpress.Utils.Localization.XtraLocalizer(Of StringId)

        Private Shared mActive As DevExpress.Utils.Localization.XtraLocalizer(Of StringId) = New Localizer()

        Public Shared Property Active As DevExpress.Utils.Localization.XtraLocalizer(Of StringId)
            Get
                Return mActive
            End Get
            Set(value As DevExpress.Utils.Localization.XtraLocalizer(Of StringId))
                mActive = If(value, New Localizer())
            End Set
        End Property

        Public Overrides Function GetLocalizedString(id As StringId) As String
            Select Case id
                Case StringId.XtraMessageBoxOkButtonText : Return "OK"
                Case StringId.XtraMessageBoxCancelButtonText : Return "Cancel"
                Case StringId.XtraMessageBoxYesButtonText : Return "Yes"
                Case StringId.XtraMessageBoxNoButtonText : Return "No"
                Case StringId.XtraMessageBoxAbortButtonText : Return "Abort"
                Case StringId.XtraMessageBoxRetryButtonText : Return "Retry"
                Case StringId.XtraMessageBoxIgnoreButtonText : Return "Ignore"
            End Select
            Return id.ToString()
        End Function
    End Class

    Public Enum ButtonPredefines
        Glyph
        Combo
        Ellipsis
        Delete
        OK
        Close
        Clear
    End Enum

    ''' <summary>A button of an editor, as the designers list it; the plain editors draw their own.</summary>
    Public Class EditorButton
        Public Property Kind As ButtonPredefines

        Public Sub New()
            Me.New(ButtonPredefines.Combo)
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Sub AddRange(buttons As EditorButton())
            For Each b As EditorButton In buttons
                Add(b)
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Class MaskProperties
        ''' <summary>
        ''' Only stored here, since no editor in this stub reads it; in DevExpress a masked editor
        ''' with this set beeps on invalid input.
        ''' </summary>
        Public Property BeepOnError As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>An editor's settings as the designers set them.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItem

        Private ReadOnly mButtons As New EditorButtonCollection()
        Private ReadOnly mMask As New DevExpress.XtraEditors.Mask.MaskProperties()

        Public ReadOnly Property Buttons As EditorButtonCollection
            Get
                Return mButtons
            End Get
        End Property

        Public ReadOnly Property Mask As DevExpress.XtraEditors.Mask.MaskProperties
            Get
                Return mMask
            End Get
        End Property
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit

        Private ReadOnly mItems As New List(Of Object)()

        ''' <summary>
        ''' A plain List(Of Object) in this stub, whereas DevExpress gives a ComboBoxItemCollection
        ''' with its own update methods.
        ''' </summary>
        Public ReadOnly Property Items As List(Of Object)
            Get
                Return mItems
            End Get
        End Property
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit

        Private ReadOnly mVistaTime As New RepositoryItemTimeEdit()

        Public ReadOnly Property VistaTimeProperties As RepositoryItemTimeEdit
            Get
                Return mVistaTime
            End Get
        End Property
    End Class

End Namespace
