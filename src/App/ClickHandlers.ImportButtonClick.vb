Namespace App
    Partial Friend Class ClickHandlers

#Region "PROCEDIMIENTOS DE CONTROLES EN EL FORMULARIO"
        Public Shared Sub ImportButtonClick(ByVal sender As Object,
                                            ByVal e As EventArgs)

            Dim SqlcmGP As New SqlClient.SqlCommand
            Dim sqlScript As String
            Dim dtDataSource As New DataTable
            DictionaryAddIn.Importing = False

            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                Dim _Message As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790),
                                                         StringTable.ReadString(782930),
                                                         0, 0, 0, Color.Red, StringTable.ReadString(12546))
                Exit Sub

            End If

            'Validando si se obtuvieron datos para importar.
            If Not LookupHandlers.PasteClipboardIntoTable(dtDataSource) Then

                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3495044),
                                                    StringTable.ReadString(3495306),
                                                    0, vbYesNo, vbCritical) = vbYes Then

                    Call ClipboardReporter.CopyDiagnosticsToClipboard()

                End If

                Exit Sub

            End If

            If DictionaryAddIn.HasErrors Then
                Dim _Message As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762),
StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))

                Exit Sub
            End If

            If DictionaryAddIn.IsProcessing Then
                Dim _Message As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045),
StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))

                Exit Sub
            End If

            DictionaryAddIn.EnsureConnected(False)


            ' Verificar si la ventana tiene cambios pendientes de guardar
            If DictionaryAddIn.ImportWindow.IsChanged Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3495353),
                                            StringTable.ReadString(3495452),
                                            0, 16, "", Nothing, StringTable.ReadString(12546))

                Exit Sub
            End If

            Try

                Dim NewValue As String
                Dim sResultado As String
                Dim sFieldValue As String
                Dim iCol As Integer

                Dim csvNewCols() As String = {StringTable.ReadString(787192), StringTable.ReadString(786958), StringTable.ReadString(2095626),
                                               StringTable.ReadString(1319389), StringTable.ReadString(1319406), StringTable.ReadString(3451224),
                                               StringTable.ReadString(1092845), StringTable.ReadString(1092862), StringTable.ReadString(1092879),
                                               StringTable.ReadString(1092912), StringTable.ReadString(1092896), StringTable.ReadString(883893),
                                               StringTable.ReadString(1446360), StringTable.ReadString(3318261), StringTable.ReadString(3318278),
                                               StringTable.ReadString(3318295), StringTable.ReadString(2094373), StringTable.ReadString(1093407),
                                               StringTable.ReadString(916354), StringTable.ReadString(2610527), StringTable.ReadString(888720),
                                               StringTable.ReadString(888739), StringTable.ReadString(888758), StringTable.ReadString(888777),
                                               StringTable.ReadString(888796), StringTable.ReadString(888491), StringTable.ReadString(888502),
                                               StringTable.ReadString(888513), StringTable.ReadString(888524), StringTable.ReadString(888535),
                                               StringTable.ReadString(888546), StringTable.ReadString(888557), StringTable.ReadString(888568),
                                               StringTable.ReadString(888579), StringTable.ReadString(888596), StringTable.ReadString(888631),
                                               StringTable.ReadString(888662), StringTable.ReadString(888691), StringTable.ReadString(3495517),
                                               StringTable.ReadString(3495546), StringTable.ReadString(3495569), StringTable.ReadString(1142074),
                                               StringTable.ReadString(3318797), StringTable.ReadString(3495586), StringTable.ReadString(3495609),
                                               StringTable.ReadString(3495636), StringTable.ReadString(3495661), StringTable.ReadString(3495684),
                                               StringTable.ReadString(3495719), StringTable.ReadString(3495754), StringTable.ReadString(3495771),
                                               StringTable.ReadString(3495802), StringTable.ReadString(3495821), StringTable.ReadString(3495860),
                                               StringTable.ReadString(3495899), StringTable.ReadString(3495916), StringTable.ReadString(3495931),
                                               StringTable.ReadString(3495954), StringTable.ReadString(3495977), StringTable.ReadString(3496000),
                                               StringTable.ReadString(3496023), StringTable.ReadString(3496040), StringTable.ReadString(3496057),
                                               StringTable.ReadString(3496076), StringTable.ReadString(787761), StringTable.ReadString(3496115),
                                               StringTable.ReadString(3496150), StringTable.ReadString(3496179), StringTable.ReadString(3496208)}

                Dim csvFieldKinds() As String = {StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892),
                                                 StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892),
                                                 StringTable.ReadString(107892), StringTable.ReadString(107892), StringTable.ReadString(107892),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892),
                                                 StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892),
                                                 StringTable.ReadString(107892), StringTable.ReadString(107705), StringTable.ReadString(107705)}

                Dim csvFieldTypes() As Integer = {15, 15, 3, 15, 15, 60, 60, 60, 60, 60, 35, 29, 10, 21, 21, 21, 21, 1, 2, 6, 50, 50, 50,
                                                  8000, 8000, 200, 200, 200, 200, 200, 200, 200, 200, 1000, 200, 1000, 1000, 1000, 2, 2, 2, 2,
                                                  31, 35, 15, 2, 15, 5, 3, 31, 35, 11, 3, 3, 3, 9, 61, 61, 61, 61, 31, 31, 2, 11, 15, 2, 2, 16, 16}

                'Verificando si las cabeceras de columnas origen corresponten a las columnas de destino.
                For iCol = 0 To dtDataSource.Columns.Count - 1
                    NewValue = LookupHandlers.ExtractAlphanumericToken(dtDataSource.Rows(0).Item(iCol).ToString)
                    If StringTable.ReadString(918280).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(787192)
                    ElseIf StringTable.ReadString(3496245).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(786958)
                    ElseIf StringTable.ReadString(3320901).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(2095626)
                    ElseIf StringTable.ReadString(1704706).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1319389)
                    ElseIf StringTable.ReadString(3369884).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1319406)
                    ElseIf StringTable.ReadString(3496312).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3451224)
                    ElseIf StringTable.ReadString(3496391).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1092845)
                    ElseIf StringTable.ReadString(3496466).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1092862)
                    ElseIf StringTable.ReadString(3496541).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1092879)
                    ElseIf StringTable.ReadString(3496620).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1092912)
                    ElseIf StringTable.ReadString(3496685).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1092896)
                    ElseIf StringTable.ReadString(3496732).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(883893)
                    ElseIf StringTable.ReadString(3496785).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1446360)
                    ElseIf StringTable.ReadString(3496878).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3318261)
                    ElseIf StringTable.ReadString(3496945).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3318278)
                    ElseIf StringTable.ReadString(3320821).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3318295)
                    ElseIf StringTable.ReadString(3497012).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(2094373)
                    ElseIf StringTable.ReadString(3224342).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1093407)
                    ElseIf StringTable.ReadString(921327).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(3320670).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(2610527)
                    ElseIf StringTable.ReadString(1157050).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(1157141).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(1157232).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(1157323).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(1157414).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888796)
                    ElseIf StringTable.ReadString(3370836).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888491)
                    ElseIf StringTable.ReadString(3370879).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888502)
                    ElseIf StringTable.ReadString(3370926).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888513)
                    ElseIf StringTable.ReadString(3370965).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888524)
                    ElseIf StringTable.ReadString(3370994).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888535)
                    ElseIf StringTable.ReadString(3371023).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888546)
                    ElseIf StringTable.ReadString(3371058).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888557)
                    ElseIf StringTable.ReadString(3371111).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888568)
                    ElseIf StringTable.ReadString(3371164).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888579)
                    ElseIf StringTable.ReadString(3371227).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888596)
                    ElseIf StringTable.ReadString(3371302).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888631)
                    ElseIf StringTable.ReadString(3371371).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888662)
                    ElseIf StringTable.ReadString(3371436).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(888691)
                    ElseIf StringTable.ReadString(3497063).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495517)
                    ElseIf StringTable.ReadString(3497128).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495546)
                    ElseIf StringTable.ReadString(3497181).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495569)
                    ElseIf StringTable.ReadString(1448525).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(1142074)
                    ElseIf StringTable.ReadString(3323702).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3318797)
                    ElseIf StringTable.ReadString(3497228).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495586)
                    ElseIf StringTable.ReadString(3497287).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495609)
                    ElseIf StringTable.ReadString(3497348).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495636)
                    ElseIf StringTable.ReadString(3497405).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495661)
                    ElseIf StringTable.ReadString(3497458).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495684)
                    ElseIf StringTable.ReadString(3497535).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495719)
                    ElseIf StringTable.ReadString(3497612).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495754)
                    ElseIf StringTable.ReadString(3497679).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495771)
                    ElseIf StringTable.ReadString(3497778).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495802)
                    ElseIf StringTable.ReadString(3497829).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495821)
                    ElseIf StringTable.ReadString(3497926).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495860)
                    ElseIf StringTable.ReadString(3498011).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495899)
                    ElseIf StringTable.ReadString(3498066).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495916)
                    ElseIf StringTable.ReadString(3498119).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495931)
                    ElseIf StringTable.ReadString(3498148).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495954)
                    ElseIf StringTable.ReadString(3498177).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3495977)
                    ElseIf StringTable.ReadString(3498206).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496000)
                    ElseIf StringTable.ReadString(3498235).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496023)
                    ElseIf StringTable.ReadString(3498290).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496040)
                    ElseIf StringTable.ReadString(3498345).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496057)
                    ElseIf StringTable.ReadString(3498390).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496076)
                    ElseIf StringTable.ReadString(921003).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(787761)
                    ElseIf StringTable.ReadString(3498483).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496115)
                    ElseIf StringTable.ReadString(3498560).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496150)
                    ElseIf StringTable.ReadString(3498625).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496179)
                    ElseIf StringTable.ReadString(3498690).Contains(NewValue) And NewValue.Length > 2 Then
                        dtDataSource.Columns(iCol).ColumnName = StringTable.ReadString(3496208)
                    End If
                Next

                'Validando que esten las columnas minimas necesarias.
                If dtDataSource.Columns.IndexOf(StringTable.ReadString(787192)) = -1 Or
                   dtDataSource.Columns.IndexOf(StringTable.ReadString(786958)) = -1 Then

                    Dim _Message As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3498771),
                                   StringTable.ReadString(3498981),
                                   0, 16, "", Nothing, StringTable.ReadString(12546))

                    Exit Sub

                End If

                'Adicionando columnas que no estan en el archivo de entrada.
                For iCol = 0 To csvNewCols.Length - 1
                    If dtDataSource.Columns.IndexOf(csvNewCols(iCol)) = -1 Then
                        dtDataSource.Columns.Add(csvNewCols(iCol))
                    End If
                Next

                sqlScript = StringTable.ReadString(890561)
                sqlScript &= StringTable.ReadString(3499022)
                sqlScript &= StringTable.ReadString(3499194)

                'Generando el insert para ingresar los datos.
                For r As Integer = 1 To dtDataSource.Rows.Count - 1
                    sqlScript &= StringTable.ReadString(3503120)

                    For iCol = 0 To csvNewCols.Length - 1
                        sqlScript = sqlScript & csvNewCols(iCol).ToString.Trim & StringTable.ReadString(798982)
                    Next
                    sqlScript = Mid(sqlScript, 1, Len(sqlScript) - 2) & StringTable.ReadString(892211)

                    For iCol = 0 To csvNewCols.Length - 1

                        If csvNewCols(iCol) = StringTable.ReadString(1093407) Then
                            Select Case Replace(dtDataSource.Rows(r).Item(csvNewCols(iCol)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                Case StringTable.ReadString(3462511), StringTable.ReadString(3462534), StringTable.ReadString(1236041),
                                     StringTable.ReadString(107705), StringTable.ReadString(13378)
                                    dtDataSource.Rows(r).Item(csvNewCols(iCol)) = StringTable.ReadString(13378)
                                Case StringTable.ReadString(2118338), StringTable.ReadString(2108289), StringTable.ReadString(1426600),
                                     StringTable.ReadString(13381)
                                    dtDataSource.Rows(r).Item(csvNewCols(iCol)) = StringTable.ReadString(13381)
                            End Select
                        End If

                        If csvNewCols(iCol) = StringTable.ReadString(916354) Then
                            Select Case Replace(dtDataSource.Rows(r).Item(csvNewCols(iCol)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                Case StringTable.ReadString(89498), StringTable.ReadString(1236024), StringTable.ReadString(95054),
                                     StringTable.ReadString(13378)
                                    dtDataSource.Rows(r).Item(csvNewCols(iCol)) = StringTable.ReadString(13378)
                                Case StringTable.ReadString(39355), StringTable.ReadString(5582), StringTable.ReadString(13381)
                                    dtDataSource.Rows(r).Item(csvNewCols(iCol)) = StringTable.ReadString(13381)
                            End Select
                        End If

                        If (csvNewCols(iCol) = StringTable.ReadString(3318261) Or
                            csvNewCols(iCol) = StringTable.ReadString(3318278) Or
                            csvNewCols(iCol) = StringTable.ReadString(3318295) Or
                            csvNewCols(iCol) = StringTable.ReadString(2094373)) And Not IsDBNull(dtDataSource.Rows(r).Item(csvNewCols(iCol))) Then

                            dtDataSource.Rows(r).Item(csvNewCols(iCol)) =
                                CallByName(
                                    CallByName(
                                        CallByName(
                                            CallByName(
                                                CallByName(dtDataSource.Rows(r).Item(csvNewCols(iCol)),
                                                           StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(108101), ""),
                                                StringTable.ReadString(2118308), CallType.Get, StringTable.ReadString(113201), ""),
                                            StringTable.ReadString(2118323), CallType.Get, StringTable.ReadString(12139), ""),
                                        StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(108849), ""),
                                    StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(1461514), "").ToString.ToUpper.Trim
                        End If

                        sFieldValue = dtDataSource.Rows(r).Item(csvNewCols(iCol)).ToString.Trim

                        If csvNewCols(iCol) = StringTable.ReadString(3495546) Then
                            If sFieldValue <> "" Then

                                Select Case sFieldValue.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(96365), "").ToUpper.Trim
                                    Case StringTable.ReadString(3503183), StringTable.ReadString(1329213)
                                        sFieldValue = StringTable.ReadString(1329213)
                                    Case StringTable.ReadString(3503198), StringTable.ReadString(842347)
                                        sFieldValue = StringTable.ReadString(842347)
                                    Case StringTable.ReadString(3503213), StringTable.ReadString(2612262)
                                        sFieldValue = StringTable.ReadString(2612262)
                                    Case StringTable.ReadString(3503226), StringTable.ReadString(1329273)
                                        sFieldValue = StringTable.ReadString(1329273)
                                    Case StringTable.ReadString(3503253), StringTable.ReadString(1329156)
                                        sFieldValue = StringTable.ReadString(1329156)
                                    Case StringTable.ReadString(3503276), StringTable.ReadString(1329172)
                                        sFieldValue = StringTable.ReadString(1329172)
                                    Case StringTable.ReadString(3503299), StringTable.ReadString(1329177)
                                        sFieldValue = StringTable.ReadString(1329177)
                                    Case StringTable.ReadString(3503314), StringTable.ReadString(1100653)
                                        sFieldValue = StringTable.ReadString(1100653)
                                    Case StringTable.ReadString(3503327), StringTable.ReadString(1329195)
                                        sFieldValue = StringTable.ReadString(1329195)
                                    Case StringTable.ReadString(3503342), StringTable.ReadString(2612272)
                                        sFieldValue = StringTable.ReadString(2612272)
                                    Case StringTable.ReadString(3503357), StringTable.ReadString(13384)
                                        sFieldValue = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3503372), StringTable.ReadString(1329233)
                                        sFieldValue = StringTable.ReadString(1329233)
                                    Case StringTable.ReadString(3503383), StringTable.ReadString(1100630)
                                        sFieldValue = StringTable.ReadString(1100630)
                                    Case StringTable.ReadString(3503404), StringTable.ReadString(13390)
                                        sFieldValue = StringTable.ReadString(13390)
                                    Case StringTable.ReadString(3503417), StringTable.ReadString(13393)
                                        sFieldValue = StringTable.ReadString(13393)
                                    Case StringTable.ReadString(878344), StringTable.ReadString(13378)
                                        sFieldValue = StringTable.ReadString(13378)
                                    Case StringTable.ReadString(3503430), StringTable.ReadString(1100736)
                                        sFieldValue = StringTable.ReadString(1100736)
                                    Case StringTable.ReadString(3503451), StringTable.ReadString(1100758)
                                        sFieldValue = StringTable.ReadString(1100758)
                                    Case StringTable.ReadString(3503472), StringTable.ReadString(3503485)
                                        sFieldValue = StringTable.ReadString(3503485)
                                    Case StringTable.ReadString(3503490), StringTable.ReadString(3503503)
                                        sFieldValue = StringTable.ReadString(3503503)
                                    Case StringTable.ReadString(3503508), StringTable.ReadString(3503521)
                                        sFieldValue = StringTable.ReadString(3503521)
                                    Case StringTable.ReadString(3503526), StringTable.ReadString(2612267)
                                        sFieldValue = StringTable.ReadString(2612267)
                                    Case StringTable.ReadString(3503539), StringTable.ReadString(1329253)
                                        sFieldValue = StringTable.ReadString(1329253)
                                    Case StringTable.ReadString(3503552), StringTable.ReadString(1100707)
                                        sFieldValue = StringTable.ReadString(1100707)
                                    Case StringTable.ReadString(3503569), StringTable.ReadString(1329293)
                                        sFieldValue = StringTable.ReadString(1329293)
                                    Case StringTable.ReadString(3503598), StringTable.ReadString(1100682)
                                        sFieldValue = StringTable.ReadString(1100682)
                                    Case StringTable.ReadString(3503609), StringTable.ReadString(1329137)
                                        sFieldValue = StringTable.ReadString(1329137)
                                    Case StringTable.ReadString(3503630), StringTable.ReadString(1329151)
                                        sFieldValue = StringTable.ReadString(1329151)
                                    Case StringTable.ReadString(3503651), StringTable.ReadString(16902)
                                        sFieldValue = StringTable.ReadString(16902)
                                    Case StringTable.ReadString(3503674), StringTable.ReadString(3503701), StringTable.ReadString(3503706),
                                         StringTable.ReadString(13387)
                                        sFieldValue = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(3503711), StringTable.ReadString(3503736), StringTable.ReadString(3503741),
                                         StringTable.ReadString(3503748)
                                        sFieldValue = StringTable.ReadString(3503748)
                                    Case Else
                                        Throw New Exception(StringTable.ReadString(3503753) & sFieldValue)
                                End Select

                            End If
                        End If

                        If csvFieldKinds(iCol) = StringTable.ReadString(107892) Then
                            sqlScript = sqlScript + LookupHandlers.FormatAmount2(sFieldValue, StringTable.ReadString(13378), 2) + StringTable.ReadString(798982)
                        ElseIf csvFieldKinds(iCol) = StringTable.ReadString(107705) Then
                            sqlScript = sqlScript & If(sFieldValue = "",
                                                 StringTable.ReadString(841564),
                                                 StringTable.ReadString(928979) & LookupHandlers.FormatDate(sFieldValue, StringTable.ReadString(841564)) & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        ElseIf csvFieldKinds(iCol) = StringTable.ReadString(95057) Then
                            sqlScript = sqlScript & LookupHandlers.FormatQuotedSegment(sFieldValue, csvFieldTypes(iCol), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            sqlScript = sqlScript & If(sFieldValue = "",
                                                 StringTable.ReadString(841564),
                                                 StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(sFieldValue, csvFieldTypes(iCol), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If

                    Next
                    sqlScript = Mid(sqlScript, 1, Len(sqlScript) - 2) & StringTable.ReadString(794957)

                Next
                sqlScript = sqlScript & StringTable.ReadString(3503798).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                sqlScript &= StringTable.ReadString(3544630)
                sqlScript &= StringTable.ReadString(910160)

                DictionaryAddIn.EnsureConnected(False)

                SqlcmGP.Connection = DictionaryAddIn.Connection
                SqlcmGP.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

                SqlcmGP.CommandType = CommandType.Text
                SqlcmGP.CommandText = StringTable.ReadString(910211)
                Dim clearedRows As Integer = SqlcmGP.ExecuteNonQuery

                SqlcmGP.CommandText = StringTable.ReadString(910425)
                Dim setupRows As Integer = SqlcmGP.ExecuteNonQuery

                SqlcmGP.CommandText = sqlScript
                Dim nSqlParameterMensaje As SqlClient.SqlParameter = SqlcmGP.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                SqlcmGP.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                DictionaryAddIn.BypassTriggers = True
                Dim loadedRows As Integer = SqlcmGP.ExecuteNonQuery()

                DictionaryAddIn.BypassTriggers = False

                ' Recuperar la informacion necesaria
                sResultado = SqlcmGP.Parameters(StringTable.ReadString(912677)).Value.ToString

                SqlcmGP.CommandText = StringTable.ReadString(910211)
                SqlcmGP.ExecuteNonQuery()

                DictionaryAddIn.ShowMessage(StringTable.ReadString(3544802) & sResultado.Trim,
                                            StringTable.ReadString(3544873),
                                            0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                Clipboard.Clear()

            Catch ex As Exception
                DictionaryAddIn.BypassTriggers = False
                If SqlcmGP.Connection IsNot Nothing Then
                    Try
                        SqlcmGP.CommandText = StringTable.ReadString(910211)
                        SqlcmGP.ExecuteNonQuery()
                    Catch
                    End Try
                End If
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3544936),
                                            0, MsgBoxStyle.Critical, "", Color.Red, StringTable.ReadString(12546))
            End Try

        End Sub

#End Region

    End Class
End Namespace
