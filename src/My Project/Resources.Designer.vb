Namespace My.Resources

    ' The program's resources: GPFWF_WS is the cartridge reader's firmware that Form1 hands to
    ' the device when it connects.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WS吸い出し2_カメレオン.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property GPFWF_WS() As Byte()
            Get
                Return CType(ResourceManager.GetObject("GPFWF_WS"), Byte())
            End Get
        End Property
    End Module
End Namespace
