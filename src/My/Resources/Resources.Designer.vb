Namespace My.Resources

    '''<summary>
    '''  Imaxes do programa (marcadores en branco).
    '''</summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("solviLia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property MainIco() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("MainIco"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property NoTasks() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NoTasks"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SomeTasks() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SomeTasks"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ShowPanel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ShowPanel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HidePanel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HidePanel"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
