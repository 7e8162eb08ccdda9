Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("PelvoMex.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property XB001H() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("XB001H"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property XB001J() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("XB001J"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property XB001K() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("XB001K"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property XB001O() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("XB001O"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property XI08R() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("XI08R"), System.Drawing.Icon)
            End Get
        End Property
    End Module

End Namespace
