Imports System.Data.SqlClient
Imports System.Math
Imports Dexterity.Utilities
Imports Microsoft
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DictionaryScripting
Imports System.Object
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Dexterity.ApplicationExtensions

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

#Region " Equipment Maintenance"

        Public Shared Sub CO_EquipmentMaintPaste(ByVal e As Object, ByVal g As System.EventArgs)
            Dim dtAdv As New DataTable
            Dim i As Integer
            Dim InPut As String = ""
            Dim sColumn As String
            Dim sReturnString As String
            Dim oCmd As New SqlCommand
            '
            CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = (98&)
            '
            If CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = (98&) Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(scmTitaniumGP._003, scmTitaniumGP._001, (96&), (62&), (0&), Color.Red, scmTitaniumGP._016)
                Exit Sub
            ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dtAdv) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(scmTitaniumGP._004, scmTitaniumGP._005, (72&), (68&), (62&)) = (6&) Then
                    Call CO_advTitaniumGP_tgpPasteTemplates.CO_GetEquipmentMaintenanceTemplate()
                End If
                Exit Sub
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(scmTitaniumGP._006, scmTitaniumGP._007, (69&), (29&), "", Nothing, scmTitaniumGP._016)
                Exit Sub
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(scmTitaniumGP._009, scmTitaniumGP._007, (69&), (29&), "", Nothing, scmTitaniumGP._016)
                Exit Sub
            End If

            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            '
            If CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.IsChanged Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(scmTitaniumGP._010 _
                , scmTitaniumGP._011, (69&), (29&), "", Nothing, scmTitaniumGP._016)
                Exit Sub
            End If

            Try
                Dim sTargetColumnNames(47) As String
                Dim sTargetColumnTypes(47) As String
                Dim iTargetColumnLengths(47) As Integer
                'NOTE: Be sure to update these array parameters if you increase the number of columns in the array
                sTargetColumnNames(0) = scmTitaniumGP._017 : sTargetColumnNames(1) = scmTitaniumGP._018 : sTargetColumnNames(2) = scmTitaniumGP._019
                sTargetColumnNames(3) = scmTitaniumGP._020 : sTargetColumnNames(4) = scmTitaniumGP._021 : sTargetColumnNames(5) = scmTitaniumGP._022
                sTargetColumnNames(6) = scmTitaniumGP._023 : sTargetColumnNames(7) = scmTitaniumGP._024 : sTargetColumnNames(8) = scmTitaniumGP._025
                sTargetColumnNames(9) = scmTitaniumGP._026 : sTargetColumnNames(10) = scmTitaniumGP._027 : sTargetColumnNames(11) = scmTitaniumGP._028
                sTargetColumnNames(12) = scmTitaniumGP._029 : sTargetColumnNames(13) = scmTitaniumGP._030 : sTargetColumnNames(14) = scmTitaniumGP._031
                sTargetColumnNames(15) = scmTitaniumGP._032 : sTargetColumnNames(16) = scmTitaniumGP._033 : sTargetColumnNames(17) = scmTitaniumGP._034
                sTargetColumnNames(18) = scmTitaniumGP._035 : sTargetColumnNames(19) = scmTitaniumGP._036 : sTargetColumnNames(20) = scmTitaniumGP._038
                sTargetColumnNames(21) = scmTitaniumGP._039 : sTargetColumnNames(22) = scmTitaniumGP._040 : sTargetColumnNames(23) = scmTitaniumGP._041
                sTargetColumnNames(24) = scmTitaniumGP._042 : sTargetColumnNames(25) = scmTitaniumGP._192 : sTargetColumnNames(26) = scmTitaniumGP._193
                sTargetColumnNames(27) = scmTitaniumGP._194 : sTargetColumnNames(28) = scmTitaniumGP._195 : sTargetColumnNames(29) = scmTitaniumGP._196
                sTargetColumnNames(30) = scmTitaniumGP._197 : sTargetColumnNames(31) = scmTitaniumGP._198 : sTargetColumnNames(32) = scmTitaniumGP._199
                sTargetColumnNames(33) = scmTitaniumGP._200 : sTargetColumnNames(34) = scmTitaniumGP._201 : sTargetColumnNames(35) = scmTitaniumGP._202
                sTargetColumnNames(36) = scmTitaniumGP._203 : sTargetColumnNames(37) = scmTitaniumGP._204 : sTargetColumnNames(38) = scmTitaniumGP._205
                sTargetColumnNames(39) = scmTitaniumGP._206 : sTargetColumnNames(40) = scmTitaniumGP._207 : sTargetColumnNames(41) = scmTitaniumGP._208
                sTargetColumnNames(42) = scmTitaniumGP._209 : sTargetColumnNames(43) = scmTitaniumGP._210 : sTargetColumnNames(44) = scmTitaniumGP._211
                sTargetColumnNames(45) = scmTitaniumGP._212 : sTargetColumnNames(46) = scmTitaniumGP._213 : sTargetColumnNames(47) = scmTitaniumGP._214
                '
                sTargetColumnTypes(0) = scmTitaniumGP._044 : sTargetColumnTypes(1) = scmTitaniumGP._044 : sTargetColumnTypes(2) = scmTitaniumGP._044
                sTargetColumnTypes(3) = scmTitaniumGP._044 : sTargetColumnTypes(4) = scmTitaniumGP._044 : sTargetColumnTypes(5) = scmTitaniumGP._044
                sTargetColumnTypes(6) = scmTitaniumGP._044 : sTargetColumnTypes(7) = scmTitaniumGP._044 : sTargetColumnTypes(8) = scmTitaniumGP._044
                sTargetColumnTypes(9) = scmTitaniumGP._044 : sTargetColumnTypes(10) = scmTitaniumGP._044 : sTargetColumnTypes(11) = scmTitaniumGP._044
                sTargetColumnTypes(12) = scmTitaniumGP._044 : sTargetColumnTypes(13) = scmTitaniumGP._044 : sTargetColumnTypes(14) = scmTitaniumGP._044
                sTargetColumnTypes(15) = scmTitaniumGP._046 : sTargetColumnTypes(16) = scmTitaniumGP._046 : sTargetColumnTypes(17) = scmTitaniumGP._046
                sTargetColumnTypes(18) = scmTitaniumGP._046 : sTargetColumnTypes(19) = scmTitaniumGP._046 : sTargetColumnTypes(20) = scmTitaniumGP._044
                sTargetColumnTypes(21) = scmTitaniumGP._044 : sTargetColumnTypes(22) = scmTitaniumGP._044 : sTargetColumnTypes(23) = scmTitaniumGP._044
                sTargetColumnTypes(24) = scmTitaniumGP._044 : sTargetColumnTypes(25) = scmTitaniumGP._044 : sTargetColumnTypes(26) = scmTitaniumGP._046
                sTargetColumnTypes(27) = scmTitaniumGP._046 : sTargetColumnTypes(28) = scmTitaniumGP._044 : sTargetColumnTypes(29) = scmTitaniumGP._046
                sTargetColumnTypes(30) = scmTitaniumGP._046 : sTargetColumnTypes(31) = scmTitaniumGP._044 : sTargetColumnTypes(32) = scmTitaniumGP._045
                sTargetColumnTypes(33) = scmTitaniumGP._045 : sTargetColumnTypes(34) = scmTitaniumGP._044 : sTargetColumnTypes(35) = scmTitaniumGP._044
                sTargetColumnTypes(36) = scmTitaniumGP._044 : sTargetColumnTypes(37) = scmTitaniumGP._044 : sTargetColumnTypes(38) = scmTitaniumGP._044
                sTargetColumnTypes(39) = scmTitaniumGP._044 : sTargetColumnTypes(40) = scmTitaniumGP._044 : sTargetColumnTypes(41) = scmTitaniumGP._045
                sTargetColumnTypes(42) = scmTitaniumGP._045 : sTargetColumnTypes(43) = scmTitaniumGP._044 : sTargetColumnTypes(44) = scmTitaniumGP._044
                sTargetColumnTypes(45) = scmTitaniumGP._044 : sTargetColumnTypes(46) = scmTitaniumGP._044 : sTargetColumnTypes(47) = scmTitaniumGP._044
                '
                iTargetColumnLengths(0) = (15&) : iTargetColumnLengths(1) = (40&) : iTargetColumnLengths(2) = (50&)
                iTargetColumnLengths(3) = (50&) : iTargetColumnLengths(4) = (15&) : iTargetColumnLengths(5) = (30&)
                iTargetColumnLengths(6) = (15&) : iTargetColumnLengths(7) = (30&) : iTargetColumnLengths(8) = (30&)
                iTargetColumnLengths(9) = (50&) : iTargetColumnLengths(10) = (30&) : iTargetColumnLengths(11) = (50&)
                iTargetColumnLengths(12) = (30&) : iTargetColumnLengths(13) = (30&) : iTargetColumnLengths(14) = (15&)
                iTargetColumnLengths(15) = (15&) : iTargetColumnLengths(16) = (15&) : iTargetColumnLengths(17) = (30&)
                iTargetColumnLengths(18) = (20&)
                iTargetColumnLengths(19) = (5&) : iTargetColumnLengths(20) = (5&) : iTargetColumnLengths(21) = (120&) : iTargetColumnLengths(22) = (120&)
                iTargetColumnLengths(23) = (4000&)
                iTargetColumnLengths(24) = (120&)
                iTargetColumnLengths(25) = (30&) : iTargetColumnLengths(26) = (5&) : iTargetColumnLengths(27) = (5&)
                iTargetColumnLengths(28) = (30&) : iTargetColumnLengths(29) = (5&) : iTargetColumnLengths(30) = (5&)
                iTargetColumnLengths(31) = (30&) : iTargetColumnLengths(32) = (20&) : iTargetColumnLengths(33) = (20&)
                iTargetColumnLengths(34) = (30&) : iTargetColumnLengths(35) = (30&) : iTargetColumnLengths(36) = (30&)
                iTargetColumnLengths(37) = (30&) : iTargetColumnLengths(38) = (30&) : iTargetColumnLengths(39) = (30&)
                iTargetColumnLengths(40) = (30&) : iTargetColumnLengths(41) = (20&) : iTargetColumnLengths(42) = (20&)
                iTargetColumnLengths(43) = (30&) : iTargetColumnLengths(44) = (30&) : iTargetColumnLengths(45) = (30&)
                iTargetColumnLengths(46) = (30&) : iTargetColumnLengths(47) = (30&)
                '
                For i = (0&) To dtAdv.Columns.Count - (1&)
                    sColumn = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dtAdv.Rows.Item((0&))(i).ToString)
                    'This is a simple way that we can check which is the column value currently being processed
                    '  The value will have to be in the sTargetColumnNames in this subprocedure
                    '  This is not the best way to do it, but it does work
                    If scmTitaniumGP._215.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._017
                    ElseIf scmTitaniumGP._047.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._018
                    ElseIf scmTitaniumGP._048.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._019
                    ElseIf scmTitaniumGP._049.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._020
                    ElseIf scmTitaniumGP._050.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._021
                    ElseIf scmTitaniumGP._051.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._022
                    ElseIf scmTitaniumGP._052.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._023
                    ElseIf scmTitaniumGP._053.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._024
                    ElseIf scmTitaniumGP._054.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._025
                    ElseIf scmTitaniumGP._055.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._026
                    ElseIf scmTitaniumGP._056.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._027
                    ElseIf scmTitaniumGP._057.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._028
                    ElseIf scmTitaniumGP._058.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._029
                    ElseIf scmTitaniumGP._059.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._030
                    ElseIf scmTitaniumGP._060.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._031
                    ElseIf scmTitaniumGP._061.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._032
                    ElseIf scmTitaniumGP._062.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._033
                    ElseIf scmTitaniumGP._063.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._034
                    ElseIf scmTitaniumGP._064.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._035
                    ElseIf scmTitaniumGP._065.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._036
                    ElseIf scmTitaniumGP._066.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._038
                    ElseIf scmTitaniumGP._067.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._039
                    ElseIf scmTitaniumGP._068.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._040
                    ElseIf scmTitaniumGP._069.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._041
                    ElseIf scmTitaniumGP._216.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._042
                    ElseIf scmTitaniumGP._217.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._192
                    ElseIf scmTitaniumGP._218.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._193
                    ElseIf scmTitaniumGP._219.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._194
                    ElseIf scmTitaniumGP._220.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._195
                    ElseIf scmTitaniumGP._221.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._196
                    ElseIf scmTitaniumGP._222.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._197
                    ElseIf scmTitaniumGP._223.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._198
                    ElseIf scmTitaniumGP._224.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._199
                    ElseIf scmTitaniumGP._225.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._200
                    ElseIf scmTitaniumGP._226.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._201
                    ElseIf scmTitaniumGP._227.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._202
                    ElseIf scmTitaniumGP._228.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._203
                    ElseIf scmTitaniumGP._229.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._204
                    ElseIf scmTitaniumGP._230.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._205
                    ElseIf scmTitaniumGP._231.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._206
                    ElseIf scmTitaniumGP._232.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._207
                    ElseIf scmTitaniumGP._233.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._208
                    ElseIf scmTitaniumGP._234.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._209
                    ElseIf scmTitaniumGP._235.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._210
                    ElseIf scmTitaniumGP._236.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._211
                    ElseIf scmTitaniumGP._237.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._212
                    ElseIf scmTitaniumGP._238.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._213
                    ElseIf scmTitaniumGP._239.Contains(sColumn) And sColumn.Length > (0&) Then
                        dtAdv.Columns.Item(i).ColumnName = scmTitaniumGP._214
                    End If
                Next i
                '
                If dtAdv.Columns.IndexOf(scmTitaniumGP._017) = (-1&) _
                Or dtAdv.Columns.IndexOf(scmTitaniumGP._018) = (-1&) _
                Or dtAdv.Columns.IndexOf(scmTitaniumGP._022) = (-1&) _
                Or dtAdv.Columns.IndexOf(scmTitaniumGP._023) = (-1&) Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(scmTitaniumGP._070, scmTitaniumGP._071, (69&), (29&), "", Nothing, scmTitaniumGP._016)
                    Exit Sub
                End If
                '
                For i = (0&) To sTargetColumnNames.Length - (1&)
                    If dtAdv.Columns.IndexOf(sTargetColumnNames(i)) = (-1&) Then
                        Dim sReasons As DataColumn = dtAdv.Columns.Add(sTargetColumnNames(i))
                    End If
                Next i
                '
                Dim sHeader As String
                Dim sDetails As String
                Dim sloop As String
                sHeader = scmTitaniumGP._072 & scmTitaniumGP._073 & scmTitaniumGP._074
                sDetails = scmTitaniumGP._240
                For i = (0&) To sTargetColumnNames.Length - (1&)
                    sDetails = sDetails & sTargetColumnNames(i).ToString.Trim & scmTitaniumGP._241
                Next i
                'Make sure that we do not have an extra character at the end of the string
                sDetails = Mid(sDetails, (1&), Len(sDetails) - (1&)) & scmTitaniumGP._076
                '
                For j As Integer = (1&) To dtAdv.Rows.Count - (1&)
                    sloop = sloop & sDetails
                    For i = (0&) To sTargetColumnNames.Length - (1&)
                        InPut = dtAdv.Rows.Item(j).Item(sTargetColumnNames(i)).ToString.Trim()
                        If sTargetColumnNames(i) = scmTitaniumGP._199 Then
                            Select Case UCase(Replace(Replace(InPut, scmTitaniumGP._077, (""), (1&), (-1&), CompareMethod.Text), scmTitaniumGP._078, (""), (1&), (-1&), CompareMethod.Text))
                                Case scmTitaniumGP._079, scmTitaniumGP._080, scmTitaniumGP._081
                                    InPut = scmTitaniumGP._081
                                Case scmTitaniumGP._082, scmTitaniumGP._083, scmTitaniumGP._084
                                    InPut = scmTitaniumGP._084
                                Case scmTitaniumGP._085, scmTitaniumGP._086, scmTitaniumGP._087
                                    InPut = scmTitaniumGP._087
                                Case scmTitaniumGP._088, scmTitaniumGP._089, scmTitaniumGP._090
                                    InPut = scmTitaniumGP._090
                                Case scmTitaniumGP._091, scmTitaniumGP._091, scmTitaniumGP._092
                                    InPut = scmTitaniumGP._092
                                Case scmTitaniumGP._093, scmTitaniumGP._094, scmTitaniumGP._095
                                    InPut = scmTitaniumGP._095
                                Case scmTitaniumGP._096, scmTitaniumGP._097, scmTitaniumGP._098
                                    InPut = scmTitaniumGP._098
                                Case scmTitaniumGP._099, scmTitaniumGP._100, scmTitaniumGP._101
                                    InPut = scmTitaniumGP._101
                                Case scmTitaniumGP._102, scmTitaniumGP._103, scmTitaniumGP._243
                                    InPut = scmTitaniumGP._243
                                Case scmTitaniumGP._244, scmTitaniumGP._245, scmTitaniumGP._246
                                    InPut = scmTitaniumGP._246
                                Case scmTitaniumGP._247, scmTitaniumGP._248, scmTitaniumGP._249
                                    InPut = scmTitaniumGP._249
                                Case scmTitaniumGP._250, scmTitaniumGP._251, scmTitaniumGP._252
                                    InPut = scmTitaniumGP._252
                            End Select
                        End If
                        'Values from the dtAdv table will be passed to tgpFunctions for reformatting so they pass passed to Dynamics GP
                        If sTargetColumnTypes(i) = scmTitaniumGP._045 Then
                            sloop = sloop & CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(InPut, scmTitaniumGP._253, (2&)) & scmTitaniumGP._241
                        ElseIf sTargetColumnTypes(i) = scmTitaniumGP._046 Then
                            sloop = sloop & If(InPut = "", scmTitaniumGP._253, scmTitaniumGP._104 & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(InPut, scmTitaniumGP._254) & scmTitaniumGP._105) & scmTitaniumGP._241
                        ElseIf sTargetColumnTypes(i) = scmTitaniumGP._044 Then
                            sloop = sloop & CO_advTitaniumGP_tgpFunctions.CO_PrepString(InPut, iTargetColumnLengths(i), scmTitaniumGP._253) & scmTitaniumGP._241
                        Else
                            sloop = sloop & If(InPut = "", scmTitaniumGP._253, scmTitaniumGP._255 & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(InPut, iTargetColumnLengths(i), "") & scmTitaniumGP._255) & scmTitaniumGP._241
                        End If
                    Next i
                    sloop = Mid(sloop, (1&), Len(sloop) - (1&)) & scmTitaniumGP._106
                Next j
                sloop = sloop & scmTitaniumGP._242 _
                        & scmTitaniumGP._107 _
                        & scmTitaniumGP._108
                sReturnString = sHeader & sloop
                Dim iTimeOut As Integer
                Dim iRetVal As Integer
                oCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                oCmd.CommandText = scmTitaniumGP._109
                iTimeOut = oCmd.ExecuteNonQuery
                oCmd.CommandText = scmTitaniumGP._110
                iTimeOut = oCmd.ExecuteNonQuery
                '
                oCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                oCmd.CommandType = CommandType.Text
                oCmd.CommandText = sReturnString
                '
                'Create parameter for output
                Dim output As SqlParameter = oCmd.Parameters.Add(scmTitaniumGP._111, SqlDbType.VarChar, (4000&))
                oCmd.Parameters(scmTitaniumGP._111).Direction = ParameterDirection.Output
                oCmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                iRetVal = oCmd.ExecuteNonQuery
                '
                sReturnString = oCmd.Parameters(scmTitaniumGP._111).Value.ToString
                oCmd.CommandText = scmTitaniumGP._109
                iTimeOut = oCmd.ExecuteNonQuery
                '
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(sReturnString.Trim, scmTitaniumGP._112, (74&), (75&), "", Color.LimeGreen, scmTitaniumGP._016)
            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, scmTitaniumGP._071, (76&), (77&), "", Color.Red, scmTitaniumGP._016)
            End Try
        End Sub

#End Region

    End Class
End Namespace
