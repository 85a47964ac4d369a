' Stand-in for the Nevron UI library's list and combo boxes: Windows Forms controls whose items
' carry a settable Text that the list shows at once.
Imports System.Collections

Namespace Nevron.UI.WinForm.Controls

    ''' <summary>
    ''' Add and Insert wrap each value in a new NListBoxItem whose Owner is the control's own item
    ''' list, so a later change to its Text can find the item's slot; SetIndex moves an item by
    ''' removing and reinserting the same object.
    ''' </summary>
    Public Class NListBoxItem
        Private TextField As String
        Friend Owner As IList

        Public Sub New(ByVal text As String)
            TextField = text
        End Sub

        Public Property Text As String
            Get
                Return TextField
            End Get
            Set(ByVal value As String)
                TextField = value
                ' Putting the item back in its slot makes the control draw the new text.
                If Owner IsNot Nothing Then
                    Dim index As Integer = Owner.IndexOf(Me)
                    If index >= 0 Then Owner(index) = Me
                End If
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return TextField
        End Function
    End Class

    Public Class NListBoxItemCollection
        Private ReadOnly List As IList

        Friend Sub New(ByVal list As IList)
            Me.List = list
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As NListBoxItem
            Get
                Return CType(List(index), NListBoxItem)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Private Function NewItem(ByVal value As Object) As NListBoxItem
            ' An item taken from another list is copied, so each list owns its own items.
            Dim text As String = If(value Is Nothing, "", value.ToString)
            Dim created As New NListBoxItem(text)
            created.Owner = List
            Return created
        End Function

        Public Function Add(ByVal value As Object) As Integer
            Return List.Add(NewItem(value))
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As Object)
            List.Insert(index, NewItem(value))
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            List.RemoveAt(index)
        End Sub

        Public Sub Clear()
            List.Clear()
        End Sub

        ''' <summary>Moves the item at oldIndex to newIndex.</summary>
        Public Sub SetIndex(ByVal oldIndex As Integer, ByVal newIndex As Integer)
            Dim moved As Object = List(oldIndex)
            List.RemoveAt(oldIndex)
            List.Insert(newIndex, moved)
        End Sub
    End Class

    Public Class NListBox
        Inherits ListBox

        Private ReadOnly ItemsField As NListBoxItemCollection

        Public Sub New()
            ItemsField = New NListBoxItemCollection(MyBase.Items)
        End Sub

        Public Shadows ReadOnly Property Items As NListBoxItemCollection
            Get
                Return ItemsField
            End Get
        End Property
    End Class

    Public Class NComboBox
        Inherits ComboBox

        Private ReadOnly ItemsField As NListBoxItemCollection

        Public Sub New()
            ItemsField = New NListBoxItemCollection(MyBase.Items)
        End Sub

        Public Shadows ReadOnly Property Items As NListBoxItemCollection
            Get
                Return ItemsField
            End Get
        End Property
    End Class

End Namespace
