Imports System.Data.SqlClient

Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_ItemPriceListPaste(ByVal [e] As System.Object, ByVal [g] As System.EventArgs)

        Dim vCommand As SqlCommand = New SqlCommand
        Dim vDataTable As New DataTable

        If (CO_EnabledCopyPaste = False) And (CO_rFeatureCopyPaste = False) Then
            CO_advMessage("lngItemPriceListPasteDisabledTitle", "lngItemPriceListPasteDisabled", CO_feCopyPaste, CO_soCopyPaste, 0, Color.Red, "lngOK")
        Else
            If (Not CO_Clipboard2DataTable(vDataTable)) Then
                If (CO_advTemplate("msgBoxTemplateExists", "msgBoxTemplateExistsToPaste", CO_feCopyPaste, CO_soCopyPaste, 0) = 1) Then '' 1 YES 2 NO
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemPriceListTemplate()
                End If
            Else

                '' NOS ASEGURARMOS QUE EL PORTAPAPELES ESTE LISTO PARA PEGAR
                If (CO_DisabledTitaniumGP) Then
                    CO_advMessage("lngModuleNotFunctionalDisabledTitle", "lngModuleNotFunctional", CO_feCopyPaste, CO_soCopyPaste, "", Nothing, "lngOK")
                Else
                    If (CO_FreeVersion) Then
                        CO_advMessage("lngModuleNotFunctionalDemoTitle", "lngModuleNotFunctional", CO_feCopyPaste, CO_soCopyPaste, "", Nothing, "lngOK")
                    Else

                        CO_sConnOpen(True)
                        If (CO_tnItemPriceListWindow.IsChanged = True) Then
                            CO_advMessage("lngSomeActiveWindowNotRefreshedTitle", "lngSomeActiveWindowNotRefreshed", CO_feCopyPaste, CO_soCopyPaste, "", Nothing, "lngOK")
                        Else

                            '' LIMITES ARREGLOS DE TEMPLATE
                            Dim vListCommand(13) As String
                            Dim vListLength(13) As Integer
                            Dim vListType(13) As String
                            Try

                                '' DEFINE PARAMETROS DEL TEMPLATE EN ARREGLO SEGUN SU POS
                                '' NOMBRE DE COLUMNA EN EXCEL
                                vListCommand(0) = "lngItem"
                                vListCommand(1) = "lngIfItemExistsIgnoreData"
                                vListCommand(2) = "lngBarcode"
                                vListCommand(3) = "lngItemPriceListFld5"
                                vListCommand(4) = "lngItemPriceListFld6"
                                vListCommand(5) = "lngItemPriceListFld7"
                                vListCommand(6) = "lngItemPriceListFld8"
                                vListCommand(7) = "lngItemPriceListFld9"
                                vListCommand(8) = "lngItemPriceListFld10"
                                vListCommand(9) = "lngItemPriceListFld11"
                                vListCommand(10) = "lngItemPriceListFld12"
                                vListCommand(11) = "lngItemPriceListFld15"
                                vListCommand(12) = "lngItemPriceListFld16"
                                vListCommand(13) = "lngItemPriceListFld17"

                                '' VARIABLES DE PARAMETROS
                                '' SQL DATA TYPE - NOMBRE DE TIPO EN SQL
                                vListType(0) = "lngString"
                                vListType(1) = "lngString"
                                vListType(2) = "lngString"
                                vListType(3) = "lngAmount"
                                vListType(4) = "lngString"
                                vListType(5) = "lngAmount"
                                vListType(6) = "lngAmount"
                                vListType(7) = "lngAmount"
                                vListType(8) = "lngAmount"
                                vListType(9) = "lngAmount"
                                vListType(10) = "lngString"
                                vListType(11) = "lngString"
                                vListType(12) = "lngAmount"
                                vListType(13) = "lngString"

                                '' MAX LENGTH LARGO DE CARACTERES PERMITIDOS
                                vListLength(0) = 31
                                vListLength(1) = 1
                                vListLength(2) = 31
                                vListLength(3) = 19
                                vListLength(4) = 31
                                vListLength(5) = 19
                                vListLength(6) = 19
                                vListLength(7) = 19
                                vListLength(8) = 19
                                vListLength(9) = 19
                                vListLength(10) = 31
                                vListLength(11) = 15
                                vListLength(12) = 19
                                vListLength(13) = 31

                                '' COINCIDE NOMBRE EN EXCEL ARREGLO Y TABLA SQL
                                Dim vIndex As Integer
                                For vIndex = 0 To (vDataTable.Columns.Count - 1)
                                    Dim vCol As String = CO_FixColumnName(vDataTable.Rows(0).Item(vIndex).ToString)

                                    If (("lngItem").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItem"
                                    End If

                                    If (("lngIfItemExistsIgnoreData").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngIfItemExistsIgnoreData"
                                    End If

                                    If (("lngItemPriceListFld17").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld17"
                                    End If

                                    If (("lngBarcode").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngBarcode"
                                    End If

                                    If (("lngItemPriceListFld6").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld6"
                                    End If

                                    If (("lngItemPriceListFld5").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld5"
                                    End If

                                    If (("lngItemPriceListFld7").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld7"
                                    End If

                                    If (("lngItemPriceListFld8").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld8"
                                    End If

                                    If (("lngItemPriceListFld9").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld9"
                                    End If

                                    If (("lngItemPriceListFld10").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld10"
                                    End If

                                    If (("lngItemPriceListFld11").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld11"
                                    End If

                                    If (("lngItemPriceListFld12").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld12"
                                    End If

                                    If (("lngItemPriceListFld15").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld15"
                                    End If

                                    If (("lngItemPriceListFld16").Contains(vCol) = True) And (vCol.Length > 0) Then
                                        vDataTable.Columns(vIndex).ColumnName = "lngItemPriceListFld16"
                                    End If

                                Next vIndex

                                Dim vHasItem As Boolean = (vDataTable.Columns.IndexOf("lngItem") <> -1)

                                '' AGREGAMOS TODOS LOS ENCABEZADOS QUE TENEMOS EN LIST
                                For vIndex = 0 To (vListCommand.Length - 1)
                                    If (vDataTable.Columns.IndexOf(vListCommand(vIndex)) = -1) Then vDataTable.Columns.Add(vListCommand(vIndex))
                                Next vIndex

                                '' NO PROCEDEMOS SI NO EXISTE ALGUN CAMPO REQUERIDO
                                If (Not vHasItem) Then
                                    CO_advMessage("lngItemMasterRequiredFieldsMissingTitle", "lngSomeActiveWindowNotRefreshed", CO_feCopyPaste, CO_soCopyPaste, "", Nothing, "lngOK")
                                Else
                                    '' LLAMADA AL STORED PROCEDURE
                                    '' CONSTRUCCION DEL COMANDO
                                    vCommand.Connection = CO_sConn
                                    vCommand.CommandType = CommandType.StoredProcedure
                                    Dim vSQLcommand As String = "tgpPasteItemPriceList"
                                    vSQLcommand &= ", @ItemPriceDataLong"

                                    '' CONSTRUYE EL COMANDO SQL EN vSQLcommand
                                    Dim vRow As Integer
                                    For vRow = 1 To (vDataTable.Rows.Count - 1)
                                        vSQLcommand &= ", '"
                                        For vIndex = 0 To (vListCommand.Length - 1)
                                            vSQLcommand &= vListCommand(vIndex).ToString.Trim & "sqlSeparator"
                                        Next vIndex
                                        vSQLcommand = Mid(vSQLcommand, 1, Len(vSQLcommand) - 1)
                                        vSQLcommand &= """"
                                        '' Validamos los datos de la fila
                                        For vIndex = 0 To (vListCommand.Length - 1)
                                            If (vListType(vIndex) = "lngAmount") Then
                                                vSQLcommand = vSQLcommand + CO_PrepAmount(vDataTable.Rows(vRow).Item(vListCommand(vIndex)).ToString.Trim, "sqlNull", 5) + "sqlSeparator"

                                            ElseIf (vListType(vIndex) = "lngExistenceDate") Then
                                                vSQLcommand &= If(vDataTable.Rows(vRow).Item(vListCommand(vIndex)).ToString.Trim = "", "sqlNull", "sqlDateStart" & CO_PrepDate(vDataTable.Rows(vRow).Item(vListCommand(vIndex)).ToString.Trim, "sqlNull") & "sqlDateEnd") & "sqlSeparator"

                                            ElseIf (vListType(vIndex) = "lngString") Then
                                                vSQLcommand &= CO_PrepString(vDataTable.Rows(vRow).Item(vListCommand(vIndex)).ToString.Trim, vListLength(vIndex), "sqlNull") & "sqlSeparator"

                                            Else
                                                vSQLcommand &= If(vDataTable.Rows(vRow).Item(vListCommand(vIndex)).ToString.Trim = "", "sqlNull", "sqlQuote" & CO_PrepSql(vDataTable.Rows(vRow).Item(vListCommand(vIndex)).ToString.Trim, vListLength(vIndex), "") & "sqlQuote") & "sqlSeparator"

                                            End If
                                        Next vIndex
                                        vSQLcommand = Mid(vSQLcommand, 1, Len(vSQLcommand) - 1)
                                        vSQLcommand &= "sqlRowEnd"
                                    Next vRow
                                    vSQLcommand &= "sqlCommandEnd1"
                                    vSQLcommand &= "sqlCommandEnd2"
                                    vSQLcommand &= "sqlCommandEnd3"

                                    CO_sConnOpen(True)
                                    vCommand.Connection = CO_sConn
                                    vCommand.CommandTimeout = CO_TGPSQLTimeout
                                    vCommand.CommandType = CommandType.Text
                                    '' IGNORAMOS LOS SELECT
                                    vCommand.CommandText = "sqlIgnoreSelects"
                                    Dim vResult As Integer = vCommand.ExecuteNonQuery
                                    vCommand.CommandText = "sqlIgnoreSelects2"
                                    Dim vResult2 As Integer = vCommand.ExecuteNonQuery

                                    '' GUARDAMOS EL COMANDO NORMAL
                                    vCommand.CommandText = vSQLcommand

                                    '' CONSTRUCCION DE LOS PARAMETROS
                                    '' PARA VER LOS RESULTADOS
                                    Dim vParameter As SqlParameter
                                    '' RESULT
                                    vParameter = vCommand.Parameters.Add("lngResult", SqlDbType.NVarChar, 4000)
                                    vCommand.Parameters.Item("lngResult").Direction = ParameterDirection.Output
                                    vResult = vCommand.ExecuteNonQuery
                                    '' VARIABLE: QUE RESPUESTA DIO SQL 
                                    Dim vAnswer As String = vCommand.Parameters.Item("lngResult").Value.ToString

                                    '' IGNORAMOS LOS SELECT
                                    vCommand.CommandText = "sqlIgnoreSelects"
                                    vResult2 = vCommand.ExecuteNonQuery

                                    '' MENSAJE DE SQL SATISFACTORIO
                                    CO_advMessage("lngItemPriceListPasteResult" & Trim(vAnswer), "lngItemPriceListPasteDoneTitle", CO_feCopyPaste, CO_soCopyPaste, "", Color.LimeGreen, "lngOK")
                                    Clipboard.Clear()

                                End If

                            Catch ex As Exception
                                CO_advMessage(ex.Message, "lngItemPriceListPasteErrorTitle", CO_feCopyPaste, CO_soCopyPaste, "", Color.Red, "lngOK")
                            End Try '' FIN: FIN DEL PROC DE PEGAR Y DEPOSITAR EN SQL
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
End Namespace
