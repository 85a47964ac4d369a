''' <summary>
''' Sealed class whose only code is an empty Load handler.
''' </summary>
Public NotInheritable Class SplashForm

    ''' <summary>
    ''' Handles the base class Load event, but adds no behavior.
    ''' </summary>
    Private Sub SplashForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
