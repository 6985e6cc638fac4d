Namespace My.Resources

    'The project's resources, from Resources.resx: blank placeholder images.
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("dbHelperCreator.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property img01() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img01", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img02() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img02", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _12() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_12", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _12_red() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_12_red", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_search24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database_search24", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property connect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connect", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property go() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("go", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property package() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("package", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property office_folders() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("office_folders", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
