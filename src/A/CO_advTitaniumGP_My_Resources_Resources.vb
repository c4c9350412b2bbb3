Option Strict On
Option Explicit On


Namespace A
Partial Friend Module CO_advTitaniumGP_My_Resources_Resources

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property iconTool() As System.Drawing.Bitmap
        Get
            ' The key string is matched against the resource entry names exactly, and
            ' case-sensitively by default. It is independent of the property name, so renaming
            ' iconTool alone keeps the old lookup, while changing only the string makes the
            ' property find nothing. If the culture's satellite lacks the entry, ResourceManager
            ' falls back through parent cultures to the neutral resources. If no level has the
            ' key, GetObject returns Nothing instead of throwing.
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("iconTool", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            ' Option Strict On forbids the implicit narrowing from Object, hence the explicit
            ' CType. Nothing passes through unchanged, so an absent key reaches the caller as
            ' Nothing. An entry stored under this name with a type other than Bitmap throws
            ' InvalidCastException here.
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property iconTrash() As System.Drawing.Bitmap
        Get
            ' This module keeps no backing field, so every read of a property repeats the lookup
            ' against ResourceManager. Callers that need the image more than once can hold the
            ' returned reference themselves.
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("iconTrash", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property iconTunning() As System.Drawing.Bitmap
        Get
            ' The property and the key both use this exact spelling. Changing the key alone breaks
            ' the lookup, and changing the property name alone breaks every caller that uses the
            ' current name.
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("iconTunning", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property image_delete() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("image_delete", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property image_edit() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("image_edit", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property invoice_32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("invoice_32", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property JESml() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("JESml", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property lib_Cancel() As System.Drawing.Bitmap
        Get
            ' The lib_ prefix is part of the key itself. ResourceManager does no prefix or partial
            ' matching, so the entry must carry the full name.
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("lib_Cancel", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property lib_Reload() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("lib_Reload", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property lib_Save() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("lib_Save", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property lib_Script() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("lib_Script", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property lib_Search() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("lib_Search", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property MasterSml() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("MasterSml", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property MenuCodeSml() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("MenuCodeSml", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property MessageIcon() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("MessageIcon", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property NotAvail() As System.Drawing.Bitmap
        Get
            ' NotAvail and NotAvailApp are two separate keys, and each needs its own entry. A
            ' lookup for one never falls back to the other.
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("NotAvail", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property NotAvailApp() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("NotAvailApp", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Notes() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("Notes", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property PickColor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("PickColor", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property PROCESSOR() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("PROCESSOR", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property RDroor() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("RDroor", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Red_64() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("Red_64", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property resultset_first() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("resultset_first", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property resultset_last() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("resultset_last", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property resultset_next() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("resultset_next", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property resultset_previous() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("resultset_previous", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property RForm() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("RForm", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property ROthers() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("ROthers", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property ROtherTables() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("ROtherTables", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property RSQLTables() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("RSQLTables", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property RSystem() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("RSystem", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Bold() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Bold", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Bold20() As System.Drawing.Bitmap
        Get
            ' rtf_Bold20 is a separate entry, not rtf_Bold scaled at run time. Each property
            ' returns an image only if its own entry exists.
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Bold20", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Center() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Center", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Color() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Color", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Copy() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Copy", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Cut() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Cut", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_decrease() As System.Drawing.Bitmap
        Get
            ' The key starts with a lower-case d, unlike rtf_Increase. Under the default
            ' case-sensitive lookup, this casing must match the entry name exactly.
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_decrease", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Fill() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Fill", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Font() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Font", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Highlight() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Highlight", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Highlight20() As System.Drawing.Bitmap
        Get
            ' Like rtf_Bold20, this is its own entry, separate from rtf_Highlight. Removing either
            ' entry leaves only that property returning Nothing.
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Highlight20", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Increase() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Increase", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Italic() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Italic", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Left() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Left", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property rtf_Paste() As System.Drawing.Bitmap
        Get
            Dim obj As Object = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject("rtf_Paste", Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property

End Module
End Namespace
