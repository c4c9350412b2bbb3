Namespace A

    Partial Friend Module CO_advTitaniumGP_My_Resources_Resources

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property excel_file() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("excel_file", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property ExcelTEmplate() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("ExcelTemplate", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_Calendar() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_Calendar", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_Delete() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_Delete", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_Edit() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_Edit", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_Expansion() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_Expansion", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_Lookup() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_Lookup", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_MapPoint() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_MapPoint", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_NoteAbsent() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_NoteAbsent", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_NotePresent() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_NotePresent", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Field_Reconnect() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Field_Reconnect", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Files() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Files", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Folder() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Folder", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property folder_vectors_32() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("folder_vectors_32", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property Green_64() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("Green_64", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property GREENPHONE() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("GREENPHONE", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property HeadsBW() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("headsbw", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property HeadsColor() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("headscolor", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property HelpImage() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("helpimage", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconArrow() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconArrow", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconChart() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconChart", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconClean() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconClean", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconCloud() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconCloud", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconCode() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconCode", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconConfig() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconConfig", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconEarBuds() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconEarBuds", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconEnvelope() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconEnvelope", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconExecute() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconExecute", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconForm() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconForm", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconForm24() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconForm24", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconGear24() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconGear24", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconGlasses() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconGlasses", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconGrid24() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconGrid24", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconKey() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconKey", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconLab() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconLab", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconLibrary() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconLibrary", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconLog() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconLog", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconMarker() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconMarker", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconNotebook() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconNotebook", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconPage() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconPage", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconPills() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconPills", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconReload() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconReload", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconSecurity() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconSecurity", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconShield() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconShield", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconTape() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconTape", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property

        '<summary>
        '  Looks up a localized resource of type System.Drawing.Bitmap.
        '</summary>
        Friend ReadOnly Property iconTesting() As System.Drawing.Bitmap
            Get
                Try
                    Dim _obj As System.Object = ResourceManager.GetObject("iconTesting", CO_resourceCulture)
                    Return CType(_obj, System.Drawing.Bitmap)
                Catch e As Exception
                    Throw
                End Try
            End Get
        End Property
    End Module
End Namespace
