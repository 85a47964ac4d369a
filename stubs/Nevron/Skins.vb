' Stand-in for the Nevron UI library's skins: a skin keeps the name it was loaded with, and the
' skin manager holds the current one. The stand-in draws no skin.
Namespace Nevron.UI.WinForm.Controls

    Public Enum SkinResourceType
        SkinFromAssembly
    End Enum

    Public Class NSkinResource
        Public Property AssemblyName As String
        Public Property FilePath As String
        Public Property ResourceType As SkinResourceType
        Public Property SkinName As String
    End Class

    Public Class NSkin
        Public Property Name As String

        Public Function Load(ByVal resource As NSkinResource) As Boolean
            Name = resource.SkinName
            Return True
        End Function
    End Class

    Public Class NSkinManager
        Public Shared ReadOnly Property Instance As New NSkinManager
        Public Property Skin As NSkin
    End Class

End Namespace
