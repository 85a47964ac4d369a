' Stand-in for the Nevron UI library's docking framework: the root zone fills the form, a zone
' places its children side by side or stacked by its Orientation, a panel host shows its panels
' as tabs, and a docking panel is a captioned panel that can be hidden.
Imports System.ComponentModel

Namespace Nevron.UI.WinForm.Docking

    Public Enum DockState
        Tabbed = 1
        Hidden = 8
    End Enum

    Public Class NSizeInfo
        Public Property PrefferedSize As Size
    End Class

    Public Class NDockingPanelPermissions
        Public Property AllowAutoHide As Boolean = True
        Public Property AllowDock As Boolean = True
        Public Property AllowHide As Boolean = True
        Public Property AllowMaximize As Boolean = True
        Public Property Editable As Boolean = True
    End Class

    ''' <summary>A zone: its visible children share its area along Orientation, by their preferred sizes.</summary>
    Public Class NDockZone
        Inherits Panel

        Public ReadOnly Property SizeInfo As New NSizeInfo
        Public Property Index As Integer
        Public Property Orientation As Orientation

        Public Sub AddChild(ByVal child As Control)
            Controls.Add(child)
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            Dim shown As New List(Of Control)
            Dim total As Integer = 0
            For Each child As Control In Controls
                Dim size As Size = PreferredOf(child)
                If child.Visible AndAlso size <> Size.Empty Then
                    shown.Add(child)
                    total += If(Orientation = Orientation.Horizontal, size.Width, size.Height)
                End If
            Next
            Dim room As Integer = If(Orientation = Orientation.Horizontal, ClientSize.Width, ClientSize.Height)
            Dim place As Integer = 0
            For i As Integer = 0 To shown.Count - 1
                Dim share As Integer = If(Orientation = Orientation.Horizontal, PreferredOf(shown(i)).Width, PreferredOf(shown(i)).Height)
                Dim length As Integer = If(i = shown.Count - 1, room - place, room * share \ Math.Max(total, 1))
                If Orientation = Orientation.Horizontal Then
                    shown(i).SetBounds(place, 0, length, ClientSize.Height)
                Else
                    shown(i).SetBounds(0, place, ClientSize.Width, length)
                End If
                place += length
            Next
        End Sub

        ''' <summary>A child's preferred size, at least 80 pixels each way so that its lists stay readable.</summary>
        Private Shared Function PreferredOf(ByVal child As Control) As Size
            Dim preferred As Size = Size.Empty
            If TypeOf child Is NDockZone Then preferred = CType(child, NDockZone).SizeInfo.PrefferedSize
            If TypeOf child Is NDockingPanelHost Then preferred = CType(child, NDockingPanelHost).SizeInfo.PrefferedSize
            If preferred = Size.Empty Then Return preferred
            Return New Size(Math.Max(80, preferred.Width), Math.Max(80, preferred.Height))
        End Function
    End Class

    ''' <summary>Shows its docking panels as the pages of a tab control.</summary>
    Public Class NDockingPanelHost
        Inherits TabControl

        Public ReadOnly Property SizeInfo As New NSizeInfo
        Public Property Index As Integer
        Public Property Orientation As Orientation

        Public Sub AddChild(ByVal panel As NDockingPanel)
            Dim page As New TabPage(panel.Text)
            panel.Dock = DockStyle.Fill
            page.Controls.Add(panel)
            panel.Page = page
            If panel.PrefferedState <> DockState.Hidden Then TabPages.Add(page)
        End Sub

        ''' <summary>
        ''' A rich text box on a page behind the front one gets its window at once: Mono's keeps the
        ''' colours and fonts given to a selection only once it has one.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            For Each page As TabPage In TabPages
                CreateRichTextHandles(page)
            Next
        End Sub

        Private Shared Sub CreateRichTextHandles(ByVal parent As Control)
            For Each child As Control In parent.Controls
                If TypeOf child Is RichTextBox Then
                    Dim handle As IntPtr = child.Handle
                End If
                CreateRichTextHandles(child)
            Next
        End Sub

        Friend Sub ShowPage(ByVal page As TabPage, ByVal shown As Boolean)
            If shown And Not TabPages.Contains(page) Then
                TabPages.Add(page)
            ElseIf Not shown And TabPages.Contains(page) Then
                TabPages.Remove(page)
            End If
        End Sub
    End Class

    ''' <summary>A captioned panel; its caption is the text of its tab.</summary>
    Public Class NDockingPanel
        Inherits Panel

        Friend Page As TabPage
        Private StateField As DockState = DockState.Tabbed

        Public ReadOnly Property SizeInfo As New NSizeInfo
        Public ReadOnly Property Permissions As New NDockingPanelPermissions
        Public Property FloatingSize As Size

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                If Page IsNot Nothing Then Page.Text = value
            End Set
        End Property

        Public Property PrefferedState As DockState
            Get
                Return StateField
            End Get
            Set(ByVal value As DockState)
                StateField = value
                If Page IsNot Nothing AndAlso TypeOf Page.Parent Is NDockingPanelHost Then
                    CType(Page.Parent, NDockingPanelHost).ShowPage(Page, value <> DockState.Hidden)
                End If
            End Set
        End Property
    End Class

    ''' <summary>The place of the document area; the programs put no documents in it.</summary>
    Public Class NDocumentViewHost
        Inherits Control
    End Class

    Public Class NDocumentManager
        Public ReadOnly Property DocumentViewHost As New NDocumentViewHost
    End Class

    Public Class NRootContainer
        Public ReadOnly Property RootZone As New NDockZone With {.Dock = DockStyle.Fill}
    End Class

    Public Class NDockManager
        Inherits Component
        Implements ISupportInitialize

        Private FormField As Form

        Public ReadOnly Property RootContainer As New NRootContainer
        Public ReadOnly Property DocumentManager As New NDocumentManager
        Public Property RootContainerZIndex As Integer

        ''' <summary>The root zone fills what the form's bars leave free.</summary>
        Public Property Form As Form
            Get
                Return FormField
            End Get
            Set(ByVal value As Form)
                FormField = value
                value.Controls.Add(RootContainer.RootZone)
                RootContainer.RootZone.BringToFront()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RootContainer.RootZone.BringToFront()
        End Sub
    End Class

End Namespace
