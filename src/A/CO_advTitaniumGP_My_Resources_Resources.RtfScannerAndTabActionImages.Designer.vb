Namespace A

    Partial Friend Module CO_advTitaniumGP_My_Resources_Resources

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rtf_Redo() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("rtf_Redo", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rtf_Right() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("rtf_Right", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rtf_Undo() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("rtf_Undo", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icône).
        '''</summary>
        Friend ReadOnly Property RTFEdit() As System.Drawing.Icon
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Icon
                Try
                    CO_obj = ResourceManager.GetObject("RTFEdit", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Icon)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SanDiego() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("San Diego", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property scanButton() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("scanButton", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Scanner() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("Scanner", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Scanner1() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("Scanner1", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SDRAM() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("SDRAM", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SearchBK() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("SearchBK", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SearchLG() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("SearchLG", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Settings() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("Settings", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property shape_move_front() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("shape_move_front", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property shape_rotate_anticlockwise() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("shape_rotate_anticlockwise", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property shape_rotate_clockwise() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("shape_rotate_clockwise", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property shopping_basket_32() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("shopping_basket_32", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property shopping_basket_add_32() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("shopping_basket_add_32", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SIMM() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("SIMM", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SqreGifs() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("SqreGifs", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property stockage_48() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("stockage_48", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property T() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("T", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icône).
        '''</summary>
        Friend ReadOnly Property T1() As System.Drawing.Icon
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Icon
                Try
                    CO_obj = ResourceManager.GetObject("T1", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Icon)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_back() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_back", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_forward() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_forward", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_go() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_go", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_paste() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_paste", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_print() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_print", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_refresh() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_refresh", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_refresh_blue() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_refresh_blue", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_save() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_save", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_action_stop() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_action_stop", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_application_dreamweaver() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_application_dreamweaver", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_arrow_down() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_arrow_down", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_arrow_left() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_arrow_left", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_arrow_right() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_arrow_right", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_arrow_up() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_arrow_up", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_box() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_box", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_calendar() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_calendar", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_comment() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_comment", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_comment_blue() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_comment_blue", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_comment_delete() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_comment_delete", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_comment_new() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_comment_new", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_comment_yellow() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_comment_yellow", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_copy() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_copy", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_cut() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_cut", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property tab_date() As System.Drawing.Bitmap
            Get
                Dim CO_obj As Object
                Dim CO_res As System.Drawing.Bitmap
                Try
                    CO_obj = ResourceManager.GetObject("tab_date", CO_resourceCulture)
                    CO_res = CType(CO_obj, System.Drawing.Bitmap)
                    Return CO_res
                Catch CO_ex As Exception
                    Throw
                End Try
            End Get
        End Property

    End Module
End Namespace
