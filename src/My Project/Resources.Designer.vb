Namespace My.Resources
    ''' <summary>
    ''' The resources of Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("JALMETRA.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The click sound of the screens' buttons (a WAV).
        ''' </summary>
        Friend ReadOnly Property Button_1() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Button_1")
            End Get
        End Property
    End Module
End Namespace
