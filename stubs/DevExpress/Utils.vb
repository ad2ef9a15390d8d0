' Stand-in for DevExpress (Utils, Utils.Localization, LookAndFeel, Skins, XtraSplashScreen,
' XtraWaitForm): localizer base, appearance, skins and the wait form, on plain Windows Forms.
Imports System.ComponentModel

Namespace DevExpress.Utils.Localization

    ''' <summary>Base of the localizers: gives the text for an id.</summary>
    Public MustInherit Class XtraLocalizer(Of T As Structure)
        Public MustOverride Function GetLocalizedString(id As T) As String
    End Class

End Namespace

Namespace DevExpress.Utils

    ''' <summary>A point in report units.</summary>
    Public Structure PointFloat
        Public Property X As Single
        Public Property Y As Single

        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
    End Class

    ''' <summary>Colours set on a control: applied to the control when their Use option is on.</summary>
    Public Class AppearanceObject
        Private ReadOnly mOwner As Control
        Private ReadOnly mOptions As New AppearanceOptions()
        Private mBackColor As Color = Color.Empty
        Private mForeColor As Color = Color.Empty

        Public Sub New(owner As Control)
            mOwner = owner
        End Sub

        Public ReadOnly Property Options As AppearanceOptions
            Get
                Return mOptions
            End Get
        End Property

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(value As Color)
                mBackColor = value
                mOptions.UseBackColor = True
                If mOwner IsNot Nothing AndAlso Not value.IsEmpty Then mOwner.BackColor = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(value As Color)
                mForeColor = value
                mOptions.UseForeColor = True
                If mOwner IsNot Nothing AndAlso Not value.IsEmpty Then mOwner.ForeColor = value
            End Set
        End Property
    End Class

    ''' <summary>A list of images for the bar items.</summary>
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mImages As New List(Of Image)()

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ImageSize As Size = New Size(16, 16)

        Public ReadOnly Property Images As List(Of Image)
            Get
                Return mImages
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    ''' <summary>The chosen skin and style; Default is the application's.</summary>
    Public Class UserLookAndFeel
        Private Shared ReadOnly mDefault As New UserLookAndFeel()

        Public Shared ReadOnly Property [Default] As UserLookAndFeel
            Get
                Return mDefault
            End Get
        End Property

        Public Property SkinName As String = "DevExpress Style"
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin
    End Class

    Public NotInheritable Class LookAndFeelHelper
        Private Sub New()
        End Sub

        ''' <summary>The plain forms draw with the system colours, so there is nothing to redraw.</summary>
        Public Shared Sub ForceDefaultLookAndFeelChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.Skins

    ''' <summary>A skin: the plain forms use the system colours, so a colour stays as it is.</summary>
    Public Class Skin
        Public Property Name As String

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Function TranslateColor(c As Color) As Color
            Return c
        End Function
    End Class

    Public Class SkinContainer
        Public Property SkinName As String

        Public Sub New(name As String)
            SkinName = name
        End Sub
    End Class

    ''' <summary>The skins on offer: only the plain system look.</summary>
    Public Class SkinManager
        Private Shared ReadOnly mDefault As New SkinManager()
        Private ReadOnly mSkins As New List(Of SkinContainer) From {New SkinContainer("DevExpress Style")}

        Public Shared ReadOnly Property [Default] As SkinManager
            Get
                Return mDefault
            End Get
        End Property

        Public ReadOnly Property Skins As List(Of SkinContainer)
            Get
                Return mSkins
            End Get
        End Property

        ''' <summary>
        ''' Does nothing in this stub, whereas in DevExpress this call turns on skin painting of the
        ''' title bars and borders of XtraForm windows.
        ''' </summary>
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class

    Public NotInheritable Class CommonSkins
        Private Sub New()
        End Sub

        Public Shared Function GetSkin(lookAndFeel As DevExpress.LookAndFeel.UserLookAndFeel) As Skin
            Return New Skin(lookAndFeel.SkinName)
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraWaitForm

    ''' <summary>A small "please wait" form; the program's wait form sets its caption and description.</summary>
    Public Class WaitForm
        Inherits Form

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedSingle
            ControlBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            TopMost = True
        End Sub

        Public Overridable Sub SetCaption(caption As String)
            Text = caption
        End Sub

        Public Overridable Sub SetDescription(description As String)
        End Sub

        Public Overridable Sub ProcessCommand(cmd As [Enum], arg As Object)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraSplashScreen

    ''' <summary>Shows one wait form at a time (on the calling thread) and closes it.</summary>
    Public Class SplashScreenManager
        Private Shared mDefault As SplashScreenManager
        Private ReadOnly mForm As Form

        Private Sub New(form As Form)
            mForm = form
        End Sub

        ''' <summary>The manager of the wait form on screen, or Nothing.</summary>
        Public Shared ReadOnly Property [Default] As SplashScreenManager
            Get
                Return mDefault
            End Get
        End Property

        ''' <summary>
        ''' Here parentForm, useFadeIn and useFadeOut are ignored and the form runs on the calling
        ''' thread. DevExpress instead runs the wait form on a thread of its own. So this form
        ''' repaints only when Refresh is called, as here and in the two SetWaitForm methods.
        ''' </summary>
        Public Shared Sub ShowForm(parentForm As Form, formType As Type, useFadeIn As Boolean, useFadeOut As Boolean, throwExceptionIfAlreadyOpened As Boolean)
            If mDefault IsNot Nothing Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("The wait form is already shown.")
                Return
            End If
            Dim f As Form = CType(Activator.CreateInstance(formType), Form)
            mDefault = New SplashScreenManager(f)
            f.Show()
            f.Refresh()
        End Sub

        Public Shared Sub CloseForm(throwExceptionIfAlreadyClosed As Boolean)
            If mDefault Is Nothing Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("No wait form is shown.")
                Return
            End If
            Dim f As Form = mDefault.mForm
            mDefault = Nothing
            f.Close()
            f.Dispose()
        End Sub

        Public Sub SetWaitFormCaption(caption As String)
            Dim w As DevExpress.XtraWaitForm.WaitForm = TryCast(mForm, DevExpress.XtraWaitForm.WaitForm)
            If w IsNot Nothing Then w.SetCaption(caption) Else mForm.Text = caption
            mForm.Refresh()
        End Sub

        Public Sub SetWaitFormDescription(description As String)
            Dim w As DevExpress.XtraWaitForm.WaitForm = TryCast(mForm, DevExpress.XtraWaitForm.WaitForm)
            If w IsNot Nothing Then w.SetDescription(description)
            mForm.Refresh()
        End Sub
    End Class

End Namespace
