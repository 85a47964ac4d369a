Namespace Global.SaVersion
    ''' <summary>
    ''' The edition and registration information of this copy. No registration data ships with the
    ''' suite, so it describes an unregistered shareware copy.
    ''' </summary>
    Public Class NVersion
        Public ReadOnly Property InterEdition As Boolean = False
        Public ReadOnly Property IsDeveloper As Boolean = False
        Public ReadOnly Property EditionName As String = "共享版"
        Public ReadOnly Property VersionStyle As String = "共享软件,未注册"
        Public ReadOnly Property RegTo As String = "未注册用户"
    End Class
End Namespace
