Namespace My.Resources
    ' Strongly typed access to My Project\Resources.resx.
    Friend Module Resources
        Private resourceMan As New Global.System.Resources.ResourceManager("ScreenCapture.Resources", GetType(Resources).Assembly)

        Friend ReadOnly Property str_Version() As String
            Get
                Return resourceMan.GetString("str_Version")
            End Get
        End Property
    End Module
End Namespace
