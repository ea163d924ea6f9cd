Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The program's resources (My.Resources): the pictures of menus, buttons and grids, the
    ''' database scripts and the default grid layouts, read from My/Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Palettenkonto_v3.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property application_blue() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_blue", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_180() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_180", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property baggage_cart_box() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("baggage_cart_box", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property balance__pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("balance__pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bin() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bin", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bin__arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bin__arrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property book__minus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("book__minus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property book__pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("book__pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property book__plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("book__plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property building() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property building__arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building__arrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property building__pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building__pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property building__plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("building__plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calendar() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calendar_after() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar_after", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calendar_before() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar_before", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calendar_between() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar_between", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property calendar_next() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar_next", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property computer_pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("computer_pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property create_PostgreSQLDB() As String
            Get
                Return ResourceManager.GetString("create_PostgreSQLDB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property create_SQLiteDB() As String
            Get
                Return ResourceManager.GetString("create_SQLiteDB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property crown() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("crown", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database__plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database__plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_export() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database_export", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_import() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database_import", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_network() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database_network", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_property() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database_property", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property database_share() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("database_share", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property db_migrate_tables() As String
            Get
                Return ResourceManager.GetString("db_migrate_tables", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property eraser() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("eraser", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_open() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_open", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_open_document() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_open_document", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_smiley() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_smiley", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property grd_default_values() As String
            Get
                Return ResourceManager.GetString("grd_default_values", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property keyboard() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("keyboard", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property keyboard_command() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("keyboard_command", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property license_key() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("license_key", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_unlock() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock_unlock", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property magnifier() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("magnifier", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property magnifier__pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("magnifier__pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property paper_clip() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("paper_clip", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property paper_clip_minus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("paper_clip_minus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property paper_clip_plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("paper_clip_plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pin() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pin", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plug_connect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plug_connect", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plug_disconnect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plug_disconnect", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("printer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property report() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("report", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property report__pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("report__pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property report__plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("report__plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property report_share() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("report_share", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tag_pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tag_pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toolbox() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toolbox", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user__arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user__arrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user__minus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user__minus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user__pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user__pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user__plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user__plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property user_silhouette_question() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("user_silhouette_question", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property users() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("users", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wooden_box() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wooden_box", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wooden_box__pencil() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wooden_box__pencil", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wooden_box__plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wooden_box__plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
