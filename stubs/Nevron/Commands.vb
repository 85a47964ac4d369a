' Stand-in for the Nevron UI library's command bars: each NCommand is shown as a Windows Forms
' menu item or tool bar button, an NMenuBar as a MenuStrip and an NDockingToolbar as a ToolStrip
' on the form given to NCommandBarsManager.ParentControl.
Imports System.ComponentModel

Namespace Nevron.UI.WinForm.Controls

    Public Class CommandEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub CommandEventHandler(ByVal sender As Object, ByVal e As CommandEventArgs)

    Public Enum CommandStyle
        Text
        Image
        ImageAndText
    End Enum

    Public Enum ShowArrowStyle
        ItemLeft
    End Enum

    Public Enum BackgroundType
        Normal
    End Enum

    Public Class NShortcut
        Friend ReadOnly Keys As Keys

        Public Sub New(ByVal key As Keys, ByVal modifiers As Keys)
            Me.Keys = key Or modifiers
        End Sub
    End Class

    Public Class NImageInfo
        Private ReadOnly Owner As NCommand
        Private ImageField As Image

        Friend Sub New(ByVal owner As NCommand)
            Me.Owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return ImageField
            End Get
            Set(ByVal value As Image)
                ImageField = value
                Owner.Sync()
            End Set
        End Property
    End Class

    Public Class NCommandProperties
        Private ReadOnly Owner As NCommand
        Private TextField As String = ""
        Private VisibleField As Boolean = True
        Private StyleField As CommandStyle = CommandStyle.ImageAndText
        Private ShortcutField As NShortcut
        Private TooltipTextField As String = ""
        Private BeginGroupField As Boolean

        Friend Sub New(ByVal owner As NCommand)
            Me.Owner = owner
            ImageInfo = New NImageInfo(owner)
        End Sub

        Public ReadOnly Property ImageInfo As NImageInfo
        Public Property ShowArrowStyle As ShowArrowStyle

        Public Property Text As String
            Get
                Return TextField
            End Get
            Set(ByVal value As String)
                TextField = value
                Owner.Sync()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return VisibleField
            End Get
            Set(ByVal value As Boolean)
                VisibleField = value
                Owner.Sync()
            End Set
        End Property

        Public Property Style As CommandStyle
            Get
                Return StyleField
            End Get
            Set(ByVal value As CommandStyle)
                StyleField = value
                Owner.Sync()
            End Set
        End Property

        Public Property Shortcut As NShortcut
            Get
                Return ShortcutField
            End Get
            Set(ByVal value As NShortcut)
                ShortcutField = value
                Owner.Sync()
            End Set
        End Property

        Public Property TooltipText As String
            Get
                Return TooltipTextField
            End Get
            Set(ByVal value As String)
                TooltipTextField = value
                Owner.Sync()
            End Set
        End Property

        Public Property BeginGroup As Boolean
            Get
                Return BeginGroupField
            End Get
            Set(ByVal value As Boolean)
                BeginGroupField = value
                Owner.Sync()
            End Set
        End Property
    End Class

    Public Class NCommandCollection
        Private ReadOnly Added As Action(Of NCommand)
        Friend ReadOnly List As New List(Of NCommand)

        Friend Sub New(ByVal added As Action(Of NCommand))
            Me.Added = added
        End Sub

        Public Sub AddRange(ByVal commands As NCommand())
            For Each command As NCommand In commands
                List.Add(command)
                Added(command)
            Next
        End Sub
    End Class

    Public Class NCommand
        Inherits Component

        Private EnabledField As Boolean = True
        Private CheckedField As Boolean
        ' Each place the command is shown: its separator (shown for BeginGroup) and its item.
        Private ReadOnly Shown As New List(Of KeyValuePair(Of ToolStripSeparator, ToolStripItem))

        Public Event Click As CommandEventHandler

        Public Sub New()
            Properties = New NCommandProperties(Me)
            Commands = New NCommandCollection(AddressOf SubCommandAdded)
        End Sub

        Public ReadOnly Property Properties As NCommandProperties
        Public ReadOnly Property Commands As NCommandCollection

        Public Property Enabled As Boolean
            Get
                Return EnabledField
            End Get
            Set(ByVal value As Boolean)
                EnabledField = value
                Sync()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return CheckedField
            End Get
            Set(ByVal value As Boolean)
                CheckedField = value
                Sync()
            End Set
        End Property

        ''' <summary>Adds the command to a strip or drop-down, as a menu item or as a tool bar button.</summary>
        Friend Sub ShowIn(ByVal items As ToolStripItemCollection, ByVal asMenuItem As Boolean)
            Dim item As ToolStripItem
            If asMenuItem Then
                Dim menuItem As New ToolStripMenuItem
                For Each child As NCommand In Commands.List
                    child.ShowIn(menuItem.DropDownItems, True)
                Next
                item = menuItem
            Else
                item = New ToolStripButton
            End If
            item.Tag = Me
            AddHandler item.Click, AddressOf ItemClicked
            Dim separator As New ToolStripSeparator
            items.Add(separator)
            items.Add(item)
            Shown.Add(New KeyValuePair(Of ToolStripSeparator, ToolStripItem)(separator, item))
            Sync()
        End Sub

        Private Sub SubCommandAdded(ByVal child As NCommand)
            For Each place As KeyValuePair(Of ToolStripSeparator, ToolStripItem) In Shown
                Dim menuItem As ToolStripMenuItem = TryCast(place.Value, ToolStripMenuItem)
                If menuItem IsNot Nothing Then child.ShowIn(menuItem.DropDownItems, True)
            Next
        End Sub

        Private Sub ItemClicked(ByVal sender As Object, ByVal e As EventArgs)
            If EnabledField Then RaiseEvent Click(Me, New CommandEventArgs)
        End Sub

        Friend Sub Sync()
            For Each place As KeyValuePair(Of ToolStripSeparator, ToolStripItem) In Shown
                Dim item As ToolStripItem = place.Value
                place.Key.Visible = Properties.BeginGroup And Properties.Visible
                item.Text = Properties.Text
                item.Visible = Properties.Visible
                item.Enabled = EnabledField
                item.Image = Properties.ImageInfo.Image
                item.ToolTipText = Properties.TooltipText
                Dim menuItem As ToolStripMenuItem = TryCast(item, ToolStripMenuItem)
                If menuItem IsNot Nothing Then
                    menuItem.Checked = CheckedField
                    If Properties.Shortcut IsNot Nothing Then menuItem.ShortcutKeys = Properties.Shortcut.Keys
                Else
                    CType(item, ToolStripButton).Checked = CheckedField
                    ' The stand-in's art is blank, so tool bar buttons show their text as well.
                    item.DisplayStyle = If(Properties.Style = CommandStyle.Text, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
                End If
            Next
        End Sub
    End Class

    ''' <summary>What a menu bar and a docking tool bar share: a strip that shows their commands.</summary>
    Public MustInherit Class NToolbar
        Friend ReadOnly Strip As ToolStrip
        Private ReadOnly AsMenu As Boolean

        Protected Sub New(ByVal strip As ToolStrip, ByVal asMenu As Boolean)
            Me.Strip = strip
            Me.AsMenu = asMenu
            strip.Dock = DockStyle.Top
            Commands = New NCommandCollection(Sub(command) command.ShowIn(strip.Items, asMenu))
        End Sub

        Public ReadOnly Property Commands As NCommandCollection
        ''' <summary>
        ''' DefaultLocation and both row indexes are kept but never read here, so each strip just
        ''' docks at the top below those placed before it, unlike Nevron, which uses them to
        ''' position a toolbar.
        ''' </summary>
        Public Property DefaultLocation As Point
        Public Property PrefferedRowIndex As Integer
        Public Property RowIndex As Integer

        Public Property Name As String
            Get
                Return Strip.Name
            End Get
            Set(ByVal value As String)
                Strip.Name = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return Strip.Text
            End Get
            Set(ByVal value As String)
                Strip.Text = value
            End Set
        End Property
    End Class

    Public Class NMenuBar
        Inherits NToolbar

        Public Sub New()
            MyBase.New(New MenuStrip, True)
        End Sub

        ''' <summary>
        ''' In this stub AutoDropDownDelay, BackgroundType, DefaultCommandStyle and
        ''' HasPendantCommand are only stored and never read, so they change nothing on the
        ''' MenuStrip, unlike Nevron's menu bar, where they set how the bar looks and behaves.
        ''' </summary>
        Public Property AutoDropDownDelay As Boolean
        Public Property BackgroundType As BackgroundType
        Public Property DefaultCommandStyle As CommandStyle
        Public Property HasPendantCommand As Boolean

        Public Property ShowTooltips As Boolean
            Get
                Return Strip.ShowItemToolTips
            End Get
            Set(ByVal value As Boolean)
                Strip.ShowItemToolTips = value
            End Set
        End Property
    End Class

    Public Class NDockingToolbar
        Inherits NToolbar

        Public Sub New()
            MyBase.New(New ToolStrip, False)
        End Sub
    End Class

    Public Class NToolbarCollection
        Private ReadOnly Manager As NCommandBarsManager
        Friend ReadOnly List As New List(Of NToolbar)

        Friend Sub New(ByVal manager As NCommandBarsManager)
            Me.Manager = manager
        End Sub

        Public Sub Add(ByVal toolbar As NToolbar)
            List.Add(toolbar)
            Manager.Place(toolbar)
        End Sub
    End Class

    Public Class NCommandBarsManager
        Inherits Component
        Implements ISupportInitialize

        Private ParentField As Control

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            Toolbars = New NToolbarCollection(Me)
        End Sub

        Public ReadOnly Property Toolbars As NToolbarCollection

        Public Property ParentControl As Control
            Get
                Return ParentField
            End Get
            Set(ByVal value As Control)
                ParentField = value
                For Each toolbar As NToolbar In Toolbars.List
                    Place(toolbar)
                Next
            End Set
        End Property

        ''' <summary>Each strip goes below the ones placed before it, at the top of the parent.</summary>
        Friend Sub Place(ByVal toolbar As NToolbar)
            If ParentField Is Nothing Then Exit Sub
            ParentField.Controls.Add(toolbar.Strip)
            toolbar.Strip.BringToFront()
            Dim form As Form = TryCast(ParentField, Form)
            If form IsNot Nothing AndAlso TypeOf toolbar Is NMenuBar Then form.MainMenuStrip = CType(toolbar.Strip, MenuStrip)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
