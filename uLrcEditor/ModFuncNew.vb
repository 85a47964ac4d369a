''' <summary>
''' Holds MoveTime, which takes no arguments and returns without any effect.
''' </summary>
Module ModFuncNew
    Public Sub MoveTime()
    End Sub

End Module
