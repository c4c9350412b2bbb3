Namespace A

    Partial Friend Module CO_advTitaniumGP_My_Resources_Resources

        Friend ReadOnly Property tab_page_url() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7313), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tab_page_user_dark() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7338), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tab_page_user_light() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7375), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tab_page_video() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7414), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tab_page_wizard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7443), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tab_table() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7474), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tab_table_delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7493), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tab_tables() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7526), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tglGray() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7547), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tglNo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7562), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property tglYes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7573), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TGP24x24() As System.Drawing.Icon
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Icon
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7586), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Icon)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TGP32x32() As System.Drawing.Icon
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Icon
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7603), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Icon)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TGPforGP() As String
            Get
                Dim rsrc As String
                Try
                    rsrc = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetString(StringDecoder.Decode(7620), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportStringError(ex, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TGPGif() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7637), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TGPPassword() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7650), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TheButtonBW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7673), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TheButtonColor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7696), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TitaniumGP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7725), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property TitaniumGPSide() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7746), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Cancel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7775), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Clear() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7804), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7831), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7856), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_DeleteAll() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7885), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_New() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7920), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7943), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Post() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7968), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Print() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(7993), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Redisplay() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8020), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8055), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Toolbar_Void() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8080), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property ToolbarEllipse() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8105), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property ToolbarLine() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8134), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property ToolbarRectangle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8157), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property UnChecked() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8190), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property VCR_First() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8209), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property VCR_Last() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8228), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property VCR_Next() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8245), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property VCR_Previous() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8262), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Window_NoteAbsent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8287), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property Window_NotePresent() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8322), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property woman_256() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8359), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property zoom() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8378), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property zoom_in() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8387), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property

        Friend ReadOnly Property zoom_out() As System.Drawing.Bitmap
            Get
                Dim obj As Object = Nothing
                Dim rsrc As System.Drawing.Bitmap
                Try
                    obj = Global.A.CO_advTitaniumGP_My_Resources_Resources.ResourceManager.GetObject(StringDecoder.Decode(8402), Global.A.CO_advTitaniumGP_My_Resources_Resources.CO_resourceCulture)
                    rsrc = CType(obj, System.Drawing.Bitmap)
                    Return rsrc
                Catch ex As System.Exception
                    ErrorReporter.ReportObjectError(ex, obj, rsrc)
                    Throw
                End Try
            End Get
        End Property
    End Module
End Namespace
