Option Strict Off
Option Explicit On

Namespace A
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    Partial Friend Module CO_advTitaniumGP_My_Resources_Resources

        Friend ReadOnly Property tab_interface_installer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(5911), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_comments() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(5958), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_components() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(5993), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_errors() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6032), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_extensions() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6063), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_images() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6102), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_keys() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6133), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_links() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6160), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_packages() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6189), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_security() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6224), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_settings() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6259), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_users() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6294), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_list_world() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6323), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_note() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6352), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_note_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6369), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_note_new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6400), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6425), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_alert() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6442), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_attachment() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6471), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_bookmark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6510), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_component() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6545), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_cross() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6582), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6611), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_deny() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6642), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6669), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_dynamic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6696), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_edit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6729), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_extension() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6756), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_favourites() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6793), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_find() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6832), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_java() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6859), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_key() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6886), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6911), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_link() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6938), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_lock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6965), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_new() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(6992), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_next() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7017), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_package() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7044), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_prev() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7077), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7104), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_sound() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7133), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_tag_red() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7162), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_text() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7195), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_text_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7222), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_tick() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7263), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tab_page_up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(CF(7290), CO_resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
