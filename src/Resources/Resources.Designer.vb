Namespace My.Resources

    ''' <summary>
    ''' The project's resources from Resources.resx. Module members are reachable both as
    ''' My.Resources.Icon and as My.Resources.Resources.Icon.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CUE_Corrector.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The program icon (a blank placeholder).
        ''' </summary>
        Friend ReadOnly Property Icon() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("Icon"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
