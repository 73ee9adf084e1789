Namespace My.Resources

    ''' <summary>
    ''' Strongly typed access to the resources in My Project/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("EpicPopReminder.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property popcoin_new1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("popcoin_new1"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
