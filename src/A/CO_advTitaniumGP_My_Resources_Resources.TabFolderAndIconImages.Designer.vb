Namespace A
    Friend Module CO_advTitaniumGP_My_Resources_Resources

        Private CO_resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_date_delete() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_date_delete", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_date_new() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_date_new", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_file_acrobat() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_file_acrobat", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_file_font() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_file_font", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_file_font_truetype() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_file_font_truetype", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_flag_blue() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_flag_blue", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_flag_green() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_flag_green", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_flag_orange() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_flag_orange", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_flag_red() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_flag_red", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_flag_white() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_flag_white", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_folder() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_folder", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_folder_delete() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_folder_delete", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_folder_lock() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_folder_lock", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_folder_new() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_folder_new", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_folder_page() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_folder_page", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Tab_Folder1() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("Tab_Folder1", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_accept() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_accept", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_airmail() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_airmail", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_alert() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_alert", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_attachment() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_attachment", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_clock() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_clock", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_download() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_download", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_email() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_email", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_extension() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_extension", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_favourites() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_favourites", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_home() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_home", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_info() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_info", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_key() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_key", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_link() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_link", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_mail() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_mail", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_monitor_mac() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_monitor_mac", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_monitor_pc() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_monitor_pc", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_network() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_network", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_package() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_package", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_package_get() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_package_get", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_package_open() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_package_open", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_padlock() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_padlock", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_security() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_security", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_settings() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_settings", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_user() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_user", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_wand() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_wand", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_world() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_world", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_icon_world_dynamic() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_icon_world_dynamic", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_image() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_image", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_image_new() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_image_new", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_interface_dialog() As System.Drawing.Bitmap
            Get
                Dim Obj As Object = ResourceManager.GetObject("tab_interface_dialog", CO_resourceCulture)
                Return CType(Obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
