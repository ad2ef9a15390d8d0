' Stand-in for DevExpress (XtraBars, XtraBars.Ribbon, XtraBars.Localization, XtraBars.Alerter):
' the ribbon and its bar items shown as plain Windows Forms menus. Each page is a top menu, each
' group a sub-menu, each item a menu entry; clicking an entry raises the item's ItemClick.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
        OnlyInRuntime
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Private ReadOnly mItem As BarItem
        Private ReadOnly mLink As BarItemLink

        Public Sub New(item As BarItem, link As BarItemLink)
            mItem = item
            mLink = link
        End Sub

        Public ReadOnly Property Item As BarItem
            Get
                Return mItem
            End Get
        End Property

        Public ReadOnly Property Link As BarItemLink
            Get
                Return mLink
            End Get
        End Property
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    ''' <summary>An item as linked into a group, sub-item, menu or bar, with the menu entries showing it.</summary>
    Public Class BarItemLink
        Private ReadOnly mItem As BarItem
        Friend ReadOnly Entries As New List(Of ToolStripItem)()

        Friend Sub New(item As BarItem)
            mItem = item
        End Sub

        Public ReadOnly Property Item As BarItem
            Get
                Return mItem
            End Get
        End Property

        Friend Sub AddEntry(host As ToolStripItemCollection)
            Dim entry As ToolStripItem = mItem.CreateEntry()
            AddHandler entry.Click, Sub(s, e) mItem.Click(Me)
            Entries.Add(entry)
            mItem.UpdateEntry(entry)
            host.Add(entry)
        End Sub
    End Class

    ''' <summary>
    ''' The links of a group, sub-item, menu or bar. Every menu the collection is shown in (a host)
    ''' gets an entry for each link.
    ''' </summary>
    Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of BarItemLink)

        Private ReadOnly mHosts As New List(Of ToolStripItemCollection)()

        Public Sub New()
            MyBase.New(New List(Of BarItemLink)())
        End Sub

        Public Function Add(item As BarItem) As BarItemLink
            Dim link As New BarItemLink(item)
            Items.Add(link)
            item.Links.Add(link)
            For Each host As ToolStripItemCollection In mHosts
                link.AddEntry(host)
            Next
            Return link
        End Function

        Public Sub AddRange(newItems As BarItem())
            For Each item As BarItem In newItems
                Add(item)
            Next
        End Sub

        Friend Sub AttachHost(host As ToolStripItemCollection)
            mHosts.Add(host)
            For Each link As BarItemLink In Items
                link.AddEntry(host)
            Next
        End Sub
    End Class

    ''' <summary>A command of the ribbon or of a menu.</summary>
    Public MustInherit Class BarItem
        Inherits Component

        Private mCaption As String = ""
        Private mEnabled As Boolean = True
        Private mVisibility As BarItemVisibility = BarItemVisibility.Always
        Private mGlyph As Image
        Private ReadOnly mLinks As New List(Of BarItemLink)()

        Public Event ItemClick As ItemClickEventHandler

        Public Property Name As String = ""

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = If(value, "")
                UpdateLinks()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                UpdateLinks()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return mVisibility
            End Get
            Set(value As BarItemVisibility)
                mVisibility = value
                UpdateLinks()
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return mGlyph
            End Get
            Set(value As Image)
                mGlyph = value
                UpdateLinks()
            End Set
        End Property

        Public ReadOnly Property Links As List(Of BarItemLink)
            Get
                Return mLinks
            End Get
        End Property

        Friend ReadOnly Property IsShown As Boolean
            Get
                Return mVisibility = BarItemVisibility.Always OrElse mVisibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        ''' <summary>Clicks the item: raises ItemClick unless it is hidden or disabled.</summary>
        Public Sub PerformClick()
            Click(If(mLinks.Count > 0, mLinks(0), Nothing))
        End Sub

        Friend Sub Click(link As BarItemLink)
            If Not IsShown OrElse Not mEnabled Then Return
            OnClick(link)
        End Sub

        Protected Overridable Sub OnClick(link As BarItemLink)
            RaiseItemClick(link)
        End Sub

        Protected Sub RaiseItemClick(link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        ''' <summary>The menu entry that shows the item.</summary>
        Protected Friend Overridable Function CreateEntry() As ToolStripItem
            Return New ToolStripMenuItem()
        End Function

        Protected Friend Overridable Sub UpdateEntry(entry As ToolStripItem)
            entry.Text = mCaption
            entry.Image = mGlyph
            entry.Enabled = mEnabled
            entry.Visible = IsShown
        End Sub

        Protected Sub UpdateLinks()
            For Each link As BarItemLink In mLinks
                For Each entry As ToolStripItem In link.Entries
                    UpdateEntry(entry)
                Next
            Next
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    ''' <summary>A sub-menu of items.</summary>
    Public Class BarSubItem
        Inherits BarItem

        Private ReadOnly mItemLinks As New BarItemLinkCollection()

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return mItemLinks
            End Get
        End Property

        Public Function AddItem(item As BarItem) As BarItemLink
            Return mItemLinks.Add(item)
        End Function

        Public Sub AddItems(items As BarItem())
            mItemLinks.AddRange(items)
        End Sub

        Protected Friend Overrides Function CreateEntry() As ToolStripItem
            Dim entry As New ToolStripMenuItem()
            mItemLinks.AttachHost(entry.DropDownItems)
            Return entry
        End Function

        ' Opening a sub-menu is no command.
        Protected Overrides Sub OnClick(link As BarItemLink)
        End Sub
    End Class

    ''' <summary>A text shown in a bar (no command).</summary>
    Public Class BarStaticItem
        Inherits BarItem

        Protected Friend Overrides Function CreateEntry() As ToolStripItem
            Return New ToolStripLabel()
        End Function
    End Class

    ''' <summary>A check box entry; a click toggles Checked.</summary>
    Public Class BarCheckItem
        Inherits BarItem

        Private mChecked As Boolean

        Public Event CheckedChanged As ItemClickEventHandler

        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(value As Boolean)
                If value = mChecked Then Return
                mChecked = value
                UpdateLinks()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, If(Links.Count > 0, Links(0), Nothing)))
            End Set
        End Property

        Protected Overrides Sub OnClick(link As BarItemLink)
            Checked = Not Checked
            RaiseItemClick(link)
        End Sub

        Protected Friend Overrides Sub UpdateEntry(entry As ToolStripItem)
            MyBase.UpdateEntry(entry)
            CType(entry, ToolStripMenuItem).Checked = mChecked
        End Sub
    End Class

    ''' <summary>An editor in a bar: a combo box for a combo repository item, else a text box.</summary>
    Public Class BarEditItem
        Inherits BarItem

        Private mEditValue As Object
        Private mUpdating As Boolean

        Public Event EditValueChanged As EventHandler

        Public Property Edit As RepositoryItem
        Public Property Width As Integer = 120

        Public Property EditValue As Object
            Get
                Return mEditValue
            End Get
            Set(value As Object)
                If Object.Equals(value, mEditValue) Then Return
                mEditValue = value
                UpdateLinks()
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Friend Overrides Function CreateEntry() As ToolStripItem
            Dim combo As RepositoryItemComboBox = TryCast(Edit, RepositoryItemComboBox)
            If combo IsNot Nothing Then
                Dim box As New ToolStripComboBox()
                box.DropDownStyle = ComboBoxStyle.DropDownList
                AddHandler box.DropDown, Sub(s, e)
                                             box.Items.Clear()
                                             box.Items.AddRange(combo.Items.ToArray())
                                         End Sub
                AddHandler box.SelectedIndexChanged, Sub(s, e) If Not mUpdating AndAlso box.SelectedItem IsNot Nothing Then EditValue = box.SelectedItem
                Return box
            End If
            Dim text As New ToolStripTextBox()
            AddHandler text.TextChanged, Sub(s, e) If Not mUpdating Then EditValue = text.Text
            Return text
        End Function

        Protected Friend Overrides Sub UpdateEntry(entry As ToolStripItem)
            mUpdating = True
            Try
                entry.Enabled = Enabled
                entry.Visible = IsShown
                entry.ToolTipText = Caption
                If TypeOf entry Is ToolStripControlHost Then CType(entry, ToolStripControlHost).Width = Width
                Dim box As ToolStripComboBox = TryCast(entry, ToolStripComboBox)
                If box IsNot Nothing Then
                    If mEditValue IsNot Nothing AndAlso Not box.Items.Contains(mEditValue) Then box.Items.Add(mEditValue)
                    box.SelectedItem = mEditValue
                Else
                    entry.Text = If(mEditValue Is Nothing, "", mEditValue.ToString())
                End If
            Finally
                mUpdating = False
            End Try
        End Sub
    End Class

    ''' <summary>A context menu of items.</summary>
    Public Class PopupMenu
        Inherits Component

        Private ReadOnly mItemLinks As New BarItemLinkCollection()
        Private ReadOnly mMenu As New ContextMenuStrip()

        Public Sub New()
            mItemLinks.AttachHost(mMenu.Items)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Name As String = ""
        Public Property Ribbon As DevExpress.XtraBars.Ribbon.RibbonControl

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return mItemLinks
            End Get
        End Property

        Public Function AddItem(item As BarItem) As BarItemLink
            Return mItemLinks.Add(item)
        End Function

        Public Sub ShowPopup(screenPosition As Point)
            mMenu.Show(screenPosition)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>A form with a ribbon: a plain Form.</summary>
    Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm

        Public Property Ribbon As RibbonControl
        Public Property StatusBar As RibbonStatusBar
    End Class

    Public Class RibbonPageGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPageGroup)

        Private ReadOnly mPage As RibbonPage

        Friend Sub New(page As RibbonPage)
            mPage = page
        End Sub

        Public Sub AddRange(groups As RibbonPageGroup())
            For Each g As RibbonPageGroup In groups
                Add(g)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageGroup)
            MyBase.InsertItem(index, item)
            mPage.Entry.DropDownItems.Insert(index, item.Entry)
        End Sub
    End Class

    Public Class RibbonPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPage)

        Private ReadOnly mRibbon As RibbonControl

        Friend Sub New(ribbon As RibbonControl)
            mRibbon = ribbon
        End Sub

        Public Sub AddRange(pages As RibbonPage())
            For Each p As RibbonPage In pages
                Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPage)
            MyBase.InsertItem(index, item)
            mRibbon.Menu.Items.Insert(index, item.Entry)
        End Sub
    End Class

    ''' <summary>A page of the ribbon: a top menu holding its groups.</summary>
    Public Class RibbonPage
        Inherits Component

        Friend ReadOnly Entry As New ToolStripMenuItem()
        Private ReadOnly mGroups As RibbonPageGroupCollection

        Public Sub New()
            mGroups = New RibbonPageGroupCollection(Me)
        End Sub

        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub

        Public Property Name As String = ""

        Public Property Text As String
            Get
                Return Entry.Text
            End Get
            Set(value As String)
                Entry.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Entry.Available
            End Get
            Set(value As Boolean)
                Entry.Available = value
            End Set
        End Property

        Public ReadOnly Property Groups As RibbonPageGroupCollection
            Get
                Return mGroups
            End Get
        End Property
    End Class

    ''' <summary>A group of a page: a sub-menu holding its items.</summary>
    Public Class RibbonPageGroup
        Inherits Component

        Friend ReadOnly Entry As New ToolStripMenuItem()
        Private ReadOnly mItemLinks As New BarItemLinkCollection()

        Public Sub New()
            mItemLinks.AttachHost(Entry.DropDownItems)
        End Sub

        Public Sub New(text As String)
            Me.New()
            Me.Text = text
        End Sub

        Public Property Name As String = ""

        Public Property Text As String
            Get
                Return Entry.Text
            End Get
            Set(value As String)
                Entry.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Entry.Available
            End Get
            Set(value As Boolean)
                Entry.Available = value
            End Set
        End Property

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return mItemLinks
            End Get
        End Property
    End Class

    ''' <summary>The quick access bar: its items are shown at the end of the ribbon's menu bar.</summary>
    Public Class RibbonQuickAccessToolbar
        Private ReadOnly mRibbon As RibbonControl
        Private ReadOnly mItemLinks As New BarItemLinkCollection()

        Friend Sub New(ribbon As RibbonControl)
            mRibbon = ribbon
            mItemLinks.AttachHost(ribbon.Menu.Items)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return mItemLinks
            End Get
        End Property

        ''' <summary>Writes the names of the bar's items to an XML file.</summary>
        Public Sub SaveLayoutToXml(xmlFile As String)
            ' Only the items' names go into the file, in a shape of this stub's own rather than
            ' DevExpress's layout format, and RestoreLayoutFromXml here reads only that shape.
            Dim doc As New XElement("QuickAccessToolbar", mItemLinks.Select(Function(l) New XElement("Item", l.Item.Name)))
            doc.Save(xmlFile)
        End Sub

        ''' <summary>Puts on the bar the ribbon's items named in the file, in its order.</summary>
        Public Sub RestoreLayoutFromXml(xmlFile As String)
            Dim doc As XElement = XElement.Load(xmlFile)
            For Each name As String In doc.Elements("Item").Select(Function(e) e.Value)
                Dim item As BarItem = mRibbon.Items.FirstOrDefault(Function(i) i.Name = name)
                If item IsNot Nothing AndAlso Not mItemLinks.Any(Function(l) l.Item Is item) Then mItemLinks.Add(item)
            Next
        End Sub
    End Class

    ''' <summary>The ribbon: a menu bar docked at the top of the form.</summary>
    Public Class RibbonControl
        Inherits Control
        Implements ISupportInitialize

        Friend ReadOnly Menu As New MenuStrip()
        Private ReadOnly mPages As RibbonPageCollection
        Private ReadOnly mItems As New List(Of BarItem)()
        Private ReadOnly mRepositoryItems As New List(Of RepositoryItem)()
        Private ReadOnly mToolbar As RibbonQuickAccessToolbar

        Public Sub New()
            Dock = DockStyle.Top
            Menu.Dock = DockStyle.Fill
            Controls.Add(Menu)
            Height = Menu.PreferredSize.Height
            mPages = New RibbonPageCollection(Me)
            mToolbar = New RibbonQuickAccessToolbar(Me)
            AddHandler Menu.Click, Sub(s, e) OnClick(e)
        End Sub

        Public ReadOnly Property Pages As RibbonPageCollection
            Get
                Return mPages
            End Get
        End Property

        ''' <summary>All the items of the ribbon (shown where they are linked).</summary>
        Public ReadOnly Property Items As List(Of BarItem)
            Get
                Return mItems
            End Get
        End Property

        ''' <summary>The editors' settings used by the ribbon's edit items.</summary>
        Public ReadOnly Property RepositoryItems As List(Of RepositoryItem)
            Get
                Return mRepositoryItems
            End Get
        End Property

        Public ReadOnly Property Toolbar As RibbonQuickAccessToolbar
            Get
                Return mToolbar
            End Get
        End Property

        Public Property StatusBar As RibbonStatusBar

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The status bar of a ribbon form: a StatusStrip showing its items.</summary>
    Public Class RibbonStatusBar
        Inherits StatusStrip

        Private ReadOnly mItemLinks As New BarItemLinkCollection()

        Public Sub New()
            mItemLinks.AttachHost(Items)
        End Sub

        Public Property Ribbon As RibbonControl

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
            Get
                Return mItemLinks
            End Get
        End Property
    End Class

    ''' <summary>The menu of the application button: a context menu of items.</summary>
    Public Class ApplicationMenu
        Inherits PopupMenu

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Localization

    ''' <summary>Ids of the bars' texts (the program asks for them by number).</summary>
    Public Enum BarString
        None = 0
    End Enum

    ''' <summary>The bars' texts; Active is the localizer in use.</summary>
    Public Class BarLocalizer
        Inherits DevExpress.Utils.Localization.XtraLocalizer(Of BarString)

        Private Shared mActive As DevExpress.Utils.Localization.XtraLocalizer(Of BarString) = New BarLocalizer()

        Public Shared Property Active As DevExpress.Utils.Localization.XtraLocalizer(Of BarString)
            Get
                Return mActive
            End Get
            Set(value As DevExpress.Utils.Localization.XtraLocalizer(Of BarString))
                mActive = If(value, New BarLocalizer())
            End Set
        End Property

        ''' <summary>
        ''' Gives the id's enum name, or its number as text when the enum has no member for it,
        ''' where DevExpress gives its built-in English texts.
        ''' </summary>
        Public Overrides Function GetLocalizedString(id As BarString) As String
            Return id.ToString()
        End Function
    End Class

    Public Class BarResLocalizer
        Inherits BarLocalizer
    End Class

End Namespace

Namespace DevExpress.XtraBars.Alerter

    Public Class AlertClickEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub AlertClickEventHandler(sender As Object, e As AlertClickEventArgs)

    ''' <summary>Shows a small note at the bottom right of the screen; a click on it raises AlertClick.</summary>
    Public Class AlertControl
        Inherits Component

        Public Event AlertClick As AlertClickEventHandler

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' Unlike DevExpress, whose alert window closes by itself after a delay, this note stays
        ''' until its text is clicked or the window is closed. Every call opens a new note on the
        ''' same spot at the bottom right of the primary screen's working area.
        ''' </summary>
        Public Sub Show(owner As Form, caption As String, text As String, image As Image)
            Dim note As New Form With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .Text = caption, .ShowInTaskbar = False,
                                       .TopMost = True, .StartPosition = FormStartPosition.Manual, .Size = New Size(300, 100)}
            Dim label As New Label With {.Text = text, .Image = image, .ImageAlign = ContentAlignment.MiddleLeft, .TextAlign = ContentAlignment.MiddleCenter, .Dock = DockStyle.Fill}
            AddHandler label.Click, Sub(s, e)
                                        RaiseEvent AlertClick(Me, New AlertClickEventArgs())
                                        note.Close()
                                    End Sub
            note.Controls.Add(label)
            Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
            note.Location = New Point(area.Right - note.Width, area.Bottom - note.Height)
            note.Show(owner)
        End Sub
    End Class

End Namespace
