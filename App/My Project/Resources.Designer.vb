Namespace My.Resources

    ''' <summary>
    ''' The images of My Project/Resources.resx (blank placeholders in Resources/).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property continue128 As Bitmap
            Get
                Return ResourceManager.GetObject("continue128")
            End Get
        End Property

        Friend ReadOnly Property pause128 As Bitmap
            Get
                Return ResourceManager.GetObject("pause128")
            End Get
        End Property

        Friend ReadOnly Property find128 As Bitmap
            Get
                Return ResourceManager.GetObject("find128")
            End Get
        End Property

        Friend ReadOnly Property expand16 As Bitmap
            Get
                Return ResourceManager.GetObject("expand16")
            End Get
        End Property

        Friend ReadOnly Property shrink16 As Bitmap
            Get
                Return ResourceManager.GetObject("shrink16")
            End Get
        End Property

        Friend ReadOnly Property logo48 As Bitmap
            Get
                Return ResourceManager.GetObject("logo48")
            End Get
        End Property
    End Module

End Namespace
