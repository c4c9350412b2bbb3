Imports System.Data.SqlClient

Namespace App

    Partial Friend Class ClickHandlers

#Region "Interface"

        Public Shared Sub ProcessMiscellaneousLog(sender As Object, e As EventArgs)

            Dim SQLCommand As New SqlCommand
            Dim StrValores As String = ""
            Dim Table_Interface As New DataTable
            Dim Temp_Val As String

            '====================================================================
            'INICIO---> Validaciones para saber si se ha seleccionado un fichero
            '====================================================================
            If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            'Cargamos los datos en una tabla para poder preprocesarlos antes de enviarlos a la Interfaz
            If Not LookupHandlers.PasteClipboardIntoTable(Table_Interface) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1848812), StringTable.ReadString(1849068), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyFullReport3()
                End If
                Exit Sub
            End If


            '====================================================================
            'Control de Errores y Escenarios en que la carga por Interface no es permitida
            '====================================================================
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            ElseIf DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            '====================================================================
            ' Definimos nuestros vectores con los campos que cargaremos en GP
            ' Iniciamos validando la cabecera si existe continuamos con el Detalle
            '====================================================================

            Dim TrxType As Integer = DictionaryAddIn.cctd_Integrationinternalfields.PaMiscellaneousLogTrxType.Value
            Dim TrxNo As String = DictionaryAddIn.cctd_Integrationinternalfields.PaMiscellaneousLogNo.Value.ToString

            Dim C5_GP_Array(43) As String
            Dim C5_Parameter_Scale(43) As Integer
            Dim C5_GP_Data_Type(43) As String

            C5_GP_Array(0) = StringTable.ReadString(1849159)
            C5_GP_Array(1) = StringTable.ReadString(1849188)
            C5_GP_Array(2) = StringTable.ReadString(1849213)
            C5_GP_Array(3) = StringTable.ReadString(787492)
            C5_GP_Array(4) = StringTable.ReadString(1849228)
            C5_GP_Array(5) = StringTable.ReadString(1849245)
            C5_GP_Array(6) = StringTable.ReadString(1849258)
            C5_GP_Array(7) = StringTable.ReadString(787761)
            C5_GP_Array(8) = StringTable.ReadString(1849273)
            C5_GP_Array(9) = StringTable.ReadString(1849288)
            C5_GP_Array(10) = StringTable.ReadString(1849309)
            C5_GP_Array(11) = StringTable.ReadString(1849322)
            C5_GP_Array(12) = StringTable.ReadString(1849335)
            C5_GP_Array(13) = StringTable.ReadString(1849356)
            C5_GP_Array(14) = StringTable.ReadString(1320041)
            C5_GP_Array(15) = StringTable.ReadString(1320058)
            C5_GP_Array(16) = StringTable.ReadString(916379)
            C5_GP_Array(17) = StringTable.ReadString(1320075)
            C5_GP_Array(18) = StringTable.ReadString(1320092)
            C5_GP_Array(19) = StringTable.ReadString(1320109)
            C5_GP_Array(20) = StringTable.ReadString(1320126)
            C5_GP_Array(21) = StringTable.ReadString(1320143)
            C5_GP_Array(22) = StringTable.ReadString(1320160)
            C5_GP_Array(23) = StringTable.ReadString(1320177)
            C5_GP_Array(24) = StringTable.ReadString(1320194)
            C5_GP_Array(25) = StringTable.ReadString(1320211)
            C5_GP_Array(26) = StringTable.ReadString(1320228)
            C5_GP_Array(27) = StringTable.ReadString(1320245)
            C5_GP_Array(28) = StringTable.ReadString(787307)
            C5_GP_Array(29) = StringTable.ReadString(1849371)
            C5_GP_Array(30) = StringTable.ReadString(1849380)
            C5_GP_Array(31) = StringTable.ReadString(1849405)
            C5_GP_Array(32) = StringTable.ReadString(1849428)
            C5_GP_Array(33) = StringTable.ReadString(1849441)
            C5_GP_Array(34) = StringTable.ReadString(1849464)
            C5_GP_Array(35) = StringTable.ReadString(1849499)
            C5_GP_Array(36) = StringTable.ReadString(1849520)
            C5_GP_Array(37) = StringTable.ReadString(1849537)
            C5_GP_Array(38) = StringTable.ReadString(916354)
            C5_GP_Array(39) = StringTable.ReadString(888720)
            C5_GP_Array(40) = StringTable.ReadString(888739)
            C5_GP_Array(41) = StringTable.ReadString(888758)
            C5_GP_Array(42) = StringTable.ReadString(888777)
            C5_GP_Array(43) = StringTable.ReadString(888796)

            '==========================================================
            'Definimos los tipos de datos para formatear
            '==========================================================
            C5_GP_Data_Type(0) = StringTable.ReadString(107892)
            C5_GP_Data_Type(1) = StringTable.ReadString(95057)
            C5_GP_Data_Type(2) = StringTable.ReadString(107705)
            C5_GP_Data_Type(3) = StringTable.ReadString(95057)
            C5_GP_Data_Type(4) = StringTable.ReadString(95057)
            C5_GP_Data_Type(5) = StringTable.ReadString(107892)
            C5_GP_Data_Type(6) = StringTable.ReadString(107705)
            C5_GP_Data_Type(7) = StringTable.ReadString(95057)
            C5_GP_Data_Type(8) = StringTable.ReadString(95057)
            C5_GP_Data_Type(9) = StringTable.ReadString(95057)
            C5_GP_Data_Type(10) = StringTable.ReadString(95057)
            C5_GP_Data_Type(11) = StringTable.ReadString(107892)
            C5_GP_Data_Type(12) = StringTable.ReadString(107892)
            C5_GP_Data_Type(13) = StringTable.ReadString(107892)
            C5_GP_Data_Type(14) = StringTable.ReadString(107892)
            C5_GP_Data_Type(15) = StringTable.ReadString(95057)
            C5_GP_Data_Type(16) = StringTable.ReadString(107705)
            C5_GP_Data_Type(17) = StringTable.ReadString(107705)
            C5_GP_Data_Type(18) = StringTable.ReadString(95057)
            C5_GP_Data_Type(19) = StringTable.ReadString(95057)
            C5_GP_Data_Type(20) = StringTable.ReadString(107892)
            C5_GP_Data_Type(21) = StringTable.ReadString(107892)
            C5_GP_Data_Type(22) = StringTable.ReadString(107892)
            C5_GP_Data_Type(23) = StringTable.ReadString(107892)
            C5_GP_Data_Type(24) = StringTable.ReadString(107892)
            C5_GP_Data_Type(25) = StringTable.ReadString(107892)
            C5_GP_Data_Type(26) = StringTable.ReadString(107892)
            C5_GP_Data_Type(27) = StringTable.ReadString(107705)
            C5_GP_Data_Type(28) = StringTable.ReadString(107892)
            C5_GP_Data_Type(29) = StringTable.ReadString(107705)
            C5_GP_Data_Type(30) = StringTable.ReadString(95057)
            C5_GP_Data_Type(31) = StringTable.ReadString(95057)
            C5_GP_Data_Type(32) = StringTable.ReadString(107892)
            C5_GP_Data_Type(33) = StringTable.ReadString(107892)
            C5_GP_Data_Type(34) = StringTable.ReadString(95057)
            C5_GP_Data_Type(35) = StringTable.ReadString(107892)
            C5_GP_Data_Type(36) = StringTable.ReadString(107892)
            C5_GP_Data_Type(37) = StringTable.ReadString(95057)
            C5_GP_Data_Type(38) = StringTable.ReadString(107892)
            C5_GP_Data_Type(39) = StringTable.ReadString(95057)
            C5_GP_Data_Type(40) = StringTable.ReadString(95057)
            C5_GP_Data_Type(41) = StringTable.ReadString(95057)
            C5_GP_Data_Type(42) = StringTable.ReadString(95057)
            C5_GP_Data_Type(43) = StringTable.ReadString(95057)

            '================================================================================
            'Definimos los parametros de verificación para corregir el signo y los decimales
            '================================================================================
            C5_Parameter_Scale(0) = 2
            C5_Parameter_Scale(1) = 17
            C5_Parameter_Scale(2) = 8
            C5_Parameter_Scale(3) = 15
            C5_Parameter_Scale(4) = 15
            C5_Parameter_Scale(5) = 4
            C5_Parameter_Scale(6) = 8
            C5_Parameter_Scale(7) = 15
            C5_Parameter_Scale(8) = 17
            C5_Parameter_Scale(9) = 5
            C5_Parameter_Scale(10) = 51
            C5_Parameter_Scale(11) = 21
            C5_Parameter_Scale(12) = 21
            C5_Parameter_Scale(13) = 21
            C5_Parameter_Scale(14) = 21
            C5_Parameter_Scale(15) = 15
            C5_Parameter_Scale(16) = 8
            C5_Parameter_Scale(17) = 8
            C5_Parameter_Scale(18) = 30
            C5_Parameter_Scale(19) = 50
            C5_Parameter_Scale(20) = 2
            C5_Parameter_Scale(21) = 2
            C5_Parameter_Scale(22) = 21
            C5_Parameter_Scale(23) = 2
            C5_Parameter_Scale(24) = 2
            C5_Parameter_Scale(25) = 2
            C5_Parameter_Scale(26) = 2
            C5_Parameter_Scale(27) = 8
            C5_Parameter_Scale(28) = 4
            C5_Parameter_Scale(29) = 8
            C5_Parameter_Scale(30) = 15
            C5_Parameter_Scale(31) = 15
            C5_Parameter_Scale(32) = 21
            C5_Parameter_Scale(33) = 2
            C5_Parameter_Scale(34) = 9
            C5_Parameter_Scale(35) = 21
            C5_Parameter_Scale(36) = 21
            C5_Parameter_Scale(37) = 256
            C5_Parameter_Scale(38) = 2
            C5_Parameter_Scale(39) = 50
            C5_Parameter_Scale(40) = 50
            C5_Parameter_Scale(41) = 50
            C5_Parameter_Scale(42) = 8000
            C5_Parameter_Scale(43) = 8000

            '========================================================================================================================================================
            ' Definimos los vectores con los campos del detalle que cargaremos en GP
            '========================================================================================================================================================
            Dim C5_Fields_Dates(9) As String
            Dim C5_Parameter_Toptions(9) As Integer
            Dim C5_GP_Data_Type_Dates(9) As String

            C5_Fields_Dates(0) = StringTable.ReadString(787307)
            C5_Fields_Dates(1) = StringTable.ReadString(1849371)
            C5_Fields_Dates(2) = StringTable.ReadString(1849380)
            C5_Fields_Dates(3) = StringTable.ReadString(1849405)
            C5_Fields_Dates(4) = StringTable.ReadString(1849428)
            C5_Fields_Dates(5) = StringTable.ReadString(1849441)
            C5_Fields_Dates(6) = StringTable.ReadString(1849464)
            C5_Fields_Dates(7) = StringTable.ReadString(1849499)
            C5_Fields_Dates(8) = StringTable.ReadString(1849520)
            C5_Fields_Dates(9) = StringTable.ReadString(1849537)

            '===================================================================================================================================================
            ' Definimos los parametros de verificación para corregir el signo y los decimales
            '===================================================================================================================================================
            C5_Parameter_Toptions(0) = 4
            C5_Parameter_Toptions(1) = 8
            C5_Parameter_Toptions(2) = 15
            C5_Parameter_Toptions(3) = 15
            C5_Parameter_Toptions(4) = 21
            C5_Parameter_Toptions(5) = 2
            C5_Parameter_Toptions(6) = 9
            C5_Parameter_Toptions(7) = 21
            C5_Parameter_Toptions(8) = 21
            C5_Parameter_Toptions(9) = 256
            '==========================================================
            'Definimos los tipos de datos para formatear
            '==========================================================
            C5_GP_Data_Type_Dates(0) = StringTable.ReadString(107892)
            C5_GP_Data_Type_Dates(1) = StringTable.ReadString(107705)
            C5_GP_Data_Type_Dates(2) = StringTable.ReadString(95057)
            C5_GP_Data_Type_Dates(3) = StringTable.ReadString(95057)
            C5_GP_Data_Type_Dates(4) = StringTable.ReadString(107892)
            C5_GP_Data_Type_Dates(5) = StringTable.ReadString(107892)
            C5_GP_Data_Type_Dates(6) = StringTable.ReadString(95057)
            C5_GP_Data_Type_Dates(7) = StringTable.ReadString(107892)
            C5_GP_Data_Type_Dates(8) = StringTable.ReadString(107892)
            C5_GP_Data_Type_Dates(9) = StringTable.ReadString(95057)

            '==========================================================
            'Iniciamos procesando los datos de la cabecera
            '==========================================================

            Dim DocNumber As String
            Dim colname, col_value As String 'Variable para recojer el nombre de la columna-campo

            Try
                '=======================================================================================================================
                'Validamos si existe cabecera para identificar que campos nos han incluido en el fichero de interface
                '=======================================================================================================================
                For itx_col = 0 To Table_Interface.Columns.Count - 1
                    colname = Table_Interface.Rows(0)(itx_col).ToString
                    colname = LookupHandlers.ExtractAlphanumericToken(colname)

                    If StringTable.ReadString(1849552).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849159)
                    ElseIf StringTable.ReadString(1849692).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849188)
                    ElseIf StringTable.ReadString(1849767).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849213)
                    ElseIf StringTable.ReadString(1672815).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(787492)
                    ElseIf StringTable.ReadString(1849812).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849228)
                    ElseIf StringTable.ReadString(1849879).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849245)
                    ElseIf StringTable.ReadString(1849928).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849258)
                    ElseIf StringTable.ReadString(1822982).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(787761)
                    ElseIf StringTable.ReadString(1849997).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849273)
                    ElseIf StringTable.ReadString(1850064).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849288)
                    ElseIf StringTable.ReadString(1850135).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849309)
                    ElseIf StringTable.ReadString(1850168).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849322)
                    ElseIf StringTable.ReadString(1850213).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849335)
                    ElseIf StringTable.ReadString(1850260).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849356)
                    ElseIf StringTable.ReadString(1823137).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320041)
                    ElseIf StringTable.ReadString(1823184).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320058)
                    ElseIf StringTable.ReadString(1823227).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(916379)
                    ElseIf StringTable.ReadString(1823278).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320075)
                    ElseIf StringTable.ReadString(1823325).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320092)
                    ElseIf StringTable.ReadString(1823390).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320109)
                    ElseIf StringTable.ReadString(1393626).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320126)
                    ElseIf StringTable.ReadString(1823502).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320143)
                    ElseIf StringTable.ReadString(1823555).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320160)
                    ElseIf StringTable.ReadString(1823602).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320177)
                    ElseIf StringTable.ReadString(1823669).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320194)
                    ElseIf StringTable.ReadString(1850400).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320211)
                    ElseIf StringTable.ReadString(1823795).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320228)
                    ElseIf StringTable.ReadString(1823838).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1320245)
                    ElseIf StringTable.ReadString(1850459).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(787307)

                        '=============================================================================== DETALLE
                    ElseIf StringTable.ReadString(1850514).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849371)
                    ElseIf StringTable.ReadString(1850541).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849380)
                    ElseIf StringTable.ReadString(1850598).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849405)
                    ElseIf StringTable.ReadString(1850655).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849428)
                    ElseIf StringTable.ReadString(1850690).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849441)
                    ElseIf StringTable.ReadString(1850741).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849464)
                    ElseIf StringTable.ReadString(1850824).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849499)
                    ElseIf StringTable.ReadString(1850867).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849520)
                    ElseIf StringTable.ReadString(1850908).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(1849537)

                    ElseIf StringTable.ReadString(1097138).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(1850959).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(1851018).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(1851077).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(1851136).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(1851195).Contains(colname) And colname.Length > 2 Then
                        Table_Interface.Columns(itx_col).ColumnName = StringTable.ReadString(888796)
                    End If

                Next

                '=================================================================================================================
                ' Validamos que existan los campos obligatorios
                '=================================================================================================================
                If Table_Interface.Columns.IndexOf(StringTable.ReadString(1849159)) = -1 Or Table_Interface.Columns.IndexOf(StringTable.ReadString(1849213)) = -1 Or Table_Interface.Columns.IndexOf(StringTable.ReadString(787492)) = -1 _
               Or Table_Interface.Columns.IndexOf(StringTable.ReadString(1849245)) = -1 Or Table_Interface.Columns.IndexOf(StringTable.ReadString(1849258)) = -1 Or Table_Interface.Columns.IndexOf(StringTable.ReadString(1849228)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1706390) & IIf(Table_Interface.Columns.IndexOf(StringTable.ReadString(1849159)) = -1, StringTable.ReadString(1706441), "") & IIf(Table_Interface.Columns.IndexOf(StringTable.ReadString(1849213)) = -1, StringTable.ReadString(1706470), "") & IIf(Table_Interface.Columns.IndexOf(StringTable.ReadString(787492)) = -1, StringTable.ReadString(1706493), "") & IIf(Table_Interface.Columns.IndexOf(StringTable.ReadString(1849245)) = -1, StringTable.ReadString(1706528), "") & IIf(Table_Interface.Columns.IndexOf(StringTable.ReadString(1849228)) = -1, StringTable.ReadString(1706528), "") & StringTable.ReadString(1706563), StringTable.ReadString(1851254), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                '===================================================================================================================================================
                'Si existen los datos de la Cabecera la agregamos y recorremos el Detalle
                '===================================================================================================================================================
                For itx_adc = 0 To C5_GP_Array.Length - 1
                    If Table_Interface.Columns.IndexOf(C5_GP_Array(itx_adc)) = -1 Then
                        Dim addColumn As DataColumn = Table_Interface.Columns.Add(C5_GP_Array(itx_adc))
                    End If
                Next

                'Iniciamos nuestra sentencia con los datos de cabecera
                StrValores = StringTable.ReadString(108849)
                StrValores = StrValores & StringTable.ReadString(1851311)
                StrValores = StrValores & StringTable.ReadString(1851479)
                StrValores = StrValores & StringTable.ReadString(1851647)

                StrValores = StrValores & StringTable.ReadString(1853903)


                'Aqui iniciamos un ciclo que nos creara una sentencia por cada línea de detalle
                Dim Num_Line As Integer = 0
                For iRow = 1 To Table_Interface.Rows.Count - 1
                    If Not (Table_Interface.Rows(iRow).Item(StringTable.ReadString(1849159)).ToString.Trim = "" _
                        And Table_Interface.Rows(iRow).Item(StringTable.ReadString(1849228)).ToString.Trim = "" _
                        And Table_Interface.Rows(iRow).Item(StringTable.ReadString(787492)).ToString.Trim = "") Then

                        Num_Line += 1

                        StrValores = StrValores & StringTable.ReadString(1855215)
                        For itx_adc = 0 To C5_GP_Array.Length - 1
                            StrValores = StrValores & C5_GP_Array(itx_adc).ToString.Trim & StringTable.ReadString(798982)
                        Next
                        StrValores = Mid(StrValores, 1, Len(StrValores) - 2) & StringTable.ReadString(928945) & Right((StringTable.ReadString(1209933) & RTrim(LTrim(Num_Line.ToString))), 8) & StringTable.ReadString(794799)

                        For itx_col = 0 To C5_GP_Array.Length - 1
                            Temp_Val = ""

                            If C5_GP_Array(itx_col) = StringTable.ReadString(1855294) Then
                                col_value = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_GP_Array(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                Select Case col_value
                                    Case StringTable.ReadString(883791), StringTable.ReadString(1855309), StringTable.ReadString(95057), StringTable.ReadString(13381)
                                        Temp_Val = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1855316), StringTable.ReadString(1855337), StringTable.ReadString(782691), StringTable.ReadString(13384)
                                        Temp_Val = StringTable.ReadString(13384)
                                    Case Else
                                        Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.PaMiscellaneousLogTrxType.Value.ToString.Trim
                                End Select
                            End If

                            If C5_GP_Array(itx_col) = StringTable.ReadString(1855344) Then
                                Dim TmpTemp_Val As String = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_GP_Array(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If TmpTemp_Val = "" Then
                                    Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.PaMiscellaneousLogNo.Value.Trim
                                End If
                            End If
                            If C5_GP_Array(itx_col) = StringTable.ReadString(1849273) Then
                                Dim TmpTemp_Val As String = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_GP_Array(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If TmpTemp_Val = "" Then
                                    Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.PaReferenceDocumentNo.Value.Trim
                                End If
                            End If
                            If C5_GP_Array(itx_col) = StringTable.ReadString(1849213) Then
                                Dim TmpTemp_Val As String = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_GP_Array(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If TmpTemp_Val = "" Then
                                    Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.PaDocumentDate.Value.ToShortDateString
                                End If
                            End If
                            If C5_GP_Array(itx_col) = StringTable.ReadString(787761) Then
                                Dim TmpTemp_Val As String = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_GP_Array(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If TmpTemp_Val = "" Then
                                    Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.CurrencyId.Value.Trim
                                End If
                            End If
                            If C5_GP_Array(itx_col) = StringTable.ReadString(1849441) Then
                                col_value = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_GP_Array(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                Select Case col_value
                                    Case StringTable.ReadString(883791), StringTable.ReadString(1855309), StringTable.ReadString(95057), StringTable.ReadString(13381)
                                        Temp_Val = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1855357), StringTable.ReadString(1855374), StringTable.ReadString(1855387), StringTable.ReadString(13384)
                                        Temp_Val = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(1855411), StringTable.ReadString(13387), StringTable.ReadString(1855392)
                                        Temp_Val = StringTable.ReadString(13387)
                                End Select
                            End If
                            If Temp_Val.Trim = "" Then
                                Temp_Val = Table_Interface.Rows(iRow).Item(C5_GP_Array(itx_col)).ToString.Trim
                            End If


                            If C5_GP_Data_Type(itx_col) = StringTable.ReadString(107892) Then
                                Temp_Val = LookupHandlers.FormatAmount2(Temp_Val, StringTable.ReadString(13378), 2)
                            ElseIf C5_GP_Data_Type(itx_col) = StringTable.ReadString(107705) Then
                                Temp_Val = If(Temp_Val = "", StringTable.ReadString(1025913), StringTable.ReadString(928979) & LookupHandlers.FormatDate(Temp_Val, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                            ElseIf C5_GP_Data_Type(itx_col) = StringTable.ReadString(5582) Then
                                If Temp_Val <> "" Then
                                    Temp_Val = If(Temp_Val = "", StringTable.ReadString(1855429), StringTable.ReadString(928979) & Temp_Val.Replace("'", "''") & StringTable.ReadString(1855416))
                                Else
                                    Temp_Val = StringTable.ReadString(841538)
                                End If
                            Else
                                Temp_Val = LookupHandlers.ExtractLeadingSegment(Temp_Val, C5_Parameter_Scale(itx_col), "")
                            End If

                            If Temp_Val = StringTable.ReadString(841564) Then
                                StrValores = StrValores & Temp_Val & StringTable.ReadString(798982)
                            ElseIf C5_GP_Data_Type(itx_col) = StringTable.ReadString(107892) Then
                                StrValores = StrValores & Temp_Val & StringTable.ReadString(798982)
                            ElseIf C5_GP_Data_Type(itx_col) = StringTable.ReadString(107705) Then
                                StrValores = StrValores & Temp_Val & StringTable.ReadString(798982)
                            ElseIf C5_GP_Data_Type(itx_col) = StringTable.ReadString(5582) Then
                                StrValores = StrValores & Temp_Val & StringTable.ReadString(798982)
                            Else
                                StrValores = StrValores & StringTable.ReadString(18808) & Temp_Val & StringTable.ReadString(827095)
                            End If

                        Next

                        StrValores = Mid(StrValores, 1, Len(StrValores) - 2) & StringTable.ReadString(794957)
                    End If

                    '=============================================================================== DETALLE
                    StrValores = StrValores & StringTable.ReadString(1855498)
                    For itx_adc = 0 To C5_Fields_Dates.Length - 1
                        StrValores = StrValores & C5_Fields_Dates(itx_adc).ToString.Trim & StringTable.ReadString(798982)
                    Next
                    StrValores = Mid(StrValores, 1, Len(StrValores) - 2) & StringTable.ReadString(928945) & Right((StringTable.ReadString(1209933) & RTrim(LTrim(Num_Line.ToString))), 8) & StringTable.ReadString(794799)

                    For itx_col = 0 To C5_Fields_Dates.Length - 1
                        Temp_Val = ""

                        If C5_Fields_Dates(itx_col) = StringTable.ReadString(1855294) Then
                            col_value = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_Fields_Dates(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                            Select Case col_value
                                Case StringTable.ReadString(883791), StringTable.ReadString(1855309), StringTable.ReadString(95057), StringTable.ReadString(13381)
                                    Temp_Val = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1855316), StringTable.ReadString(1855337), StringTable.ReadString(782691), StringTable.ReadString(13384)
                                    Temp_Val = StringTable.ReadString(13384)
                                Case Else
                                    Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.PaMiscellaneousLogTrxType.Value.ToString.Trim
                            End Select
                        End If

                        If C5_Fields_Dates(itx_col) = StringTable.ReadString(1855344) Then
                            Dim TmpTemp_Val As String = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_Fields_Dates(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                            If TmpTemp_Val = "" Then
                                Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.PaMiscellaneousLogNo.Value.Trim
                            End If
                        End If
                        If C5_Fields_Dates(itx_col) = StringTable.ReadString(1849273) Then
                            Dim TmpTemp_Val As String = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_Fields_Dates(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                            If TmpTemp_Val = "" Then
                                Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.PaReferenceDocumentNo.Value.Trim
                            End If
                        End If
                        If C5_Fields_Dates(itx_col) = StringTable.ReadString(1849213) Then
                            Dim TmpTemp_Val As String = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_Fields_Dates(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                            If TmpTemp_Val = "" Then
                                Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.PaDocumentDate.Value.ToShortDateString
                            End If
                        End If
                        If C5_Fields_Dates(itx_col) = StringTable.ReadString(787761) Then
                            Dim TmpTemp_Val As String = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_Fields_Dates(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                            If TmpTemp_Val = "" Then
                                Temp_Val = DictionaryAddIn.cctd_Integrationinternalfields.CurrencyId.Value.Trim
                            End If
                        End If
                        If C5_Fields_Dates(itx_col) = StringTable.ReadString(1849441) Then
                            col_value = UCase(Replace(Replace(Table_Interface.Rows(iRow).Item(C5_Fields_Dates(itx_col)).ToString.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                            Select Case col_value
                                Case StringTable.ReadString(883791), StringTable.ReadString(1855309), StringTable.ReadString(95057), StringTable.ReadString(13381)
                                    Temp_Val = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1855357), StringTable.ReadString(1855374), StringTable.ReadString(1855387), StringTable.ReadString(13384)
                                    Temp_Val = StringTable.ReadString(13384)
                                Case StringTable.ReadString(1855411), StringTable.ReadString(13387), StringTable.ReadString(1855392)
                                    Temp_Val = StringTable.ReadString(13387)
                            End Select
                        End If
                        If Temp_Val.Trim = "" Then
                            Temp_Val = Table_Interface.Rows(iRow).Item(C5_Fields_Dates(itx_col)).ToString.Trim
                        End If


                        If C5_GP_Data_Type_Dates(itx_col) = StringTable.ReadString(107892) Then
                            Temp_Val = LookupHandlers.FormatAmount2(Temp_Val, StringTable.ReadString(13378), 2)
                        ElseIf C5_GP_Data_Type_Dates(itx_col) = StringTable.ReadString(107705) Then
                            Temp_Val = If(Temp_Val = "", StringTable.ReadString(1025913), StringTable.ReadString(928979) & LookupHandlers.FormatDate(Temp_Val, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                        ElseIf C5_GP_Data_Type_Dates(itx_col) = StringTable.ReadString(5582) Then
                            If Temp_Val <> "" Then
                                Temp_Val = If(Temp_Val = "", StringTable.ReadString(1855429), StringTable.ReadString(928979) & Temp_Val.Replace("'", "''") & StringTable.ReadString(1855416))
                            Else
                                Temp_Val = StringTable.ReadString(841538)
                            End If
                        Else
                            Temp_Val = LookupHandlers.ExtractLeadingSegment(Temp_Val, C5_Parameter_Toptions(itx_col), "")
                        End If

                        If Temp_Val = StringTable.ReadString(841564) Then
                            StrValores = StrValores & Temp_Val & StringTable.ReadString(798982)
                        ElseIf C5_GP_Data_Type_Dates(itx_col) = StringTable.ReadString(107892) Then
                            StrValores = StrValores & Temp_Val & StringTable.ReadString(798982)
                        ElseIf C5_GP_Data_Type_Dates(itx_col) = StringTable.ReadString(107705) Then
                            StrValores = StrValores & Temp_Val & StringTable.ReadString(798982)
                        ElseIf C5_GP_Data_Type_Dates(itx_col) = StringTable.ReadString(5582) Then
                            StrValores = StrValores & Temp_Val & StringTable.ReadString(798982)
                        Else
                            StrValores = StrValores & StringTable.ReadString(18808) & Temp_Val & StringTable.ReadString(827095)
                        End If

                    Next

                    StrValores = Mid(StrValores, 1, Len(StrValores) - 2) & StringTable.ReadString(794957)
                Next

                StrValores = StrValores & StringTable.ReadString(1855577).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)

                StrValores = StrValores & StringTable.ReadString(1851311)
                StrValores = StrValores & StringTable.ReadString(1851479)
                StrValores = StrValores & StringTable.ReadString(910160)

                DictionaryAddIn.EnsureConnected(False)
                SQLCommand.Connection = DictionaryAddIn.Connection
                SQLCommand.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                SQLCommand.CommandType = CommandType.Text
                SQLCommand.CommandText = StringTable.ReadString(910211)
                SQLCommand.ExecuteNonQuery()
                SQLCommand.CommandText = StringTable.ReadString(910425)
                Dim assasin = SQLCommand.ExecuteNonQuery()

                SQLCommand.CommandText = StrValores
                SQLCommand.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                SQLCommand.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                DictionaryAddIn.BypassTriggers = True
                Try
                    SQLCommand.ExecuteNonQuery()
                    DocNumber = SQLCommand.Parameters(StringTable.ReadString(912677)).Value.ToString
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    SQLCommand.CommandText = StringTable.ReadString(910211)
                    Dim result1 = SQLCommand.ExecuteNonQuery()
                End Try
                SQLCommand.CommandText = StringTable.ReadString(910211)
                Dim result2 = SQLCommand.ExecuteNonQuery()

                DictionaryAddIn.ShowMessage(StringTable.ReadString(1886477) & DocNumber.Trim, StringTable.ReadString(1886536), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                Clipboard.Clear()


            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1886599), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            End Try

        End Sub

#End Region

    End Class

End Namespace
