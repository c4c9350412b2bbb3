Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub ImportRecords(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim sqlcmd As New SqlCommand
            Dim sqlRdr As SqlDataReader
            Dim cmdTxt As String
            Dim cmd_verifica As String
            Dim data_Upload As New DataTable

            DictionaryAddIn.Importing = False
            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                Dim connectionShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(data_Upload) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3450778), StringTable.ReadString(3317986), 0, 4, 16) = 6 Then
                    ClipboardReporter.ShowClipboardReport()
                End If
            ElseIf DictionaryAddIn.HasErrors Then
                Dim historyShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ElseIf DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Else
                DictionaryAddIn.EnsureConnected(False)
                If CType(DictionaryAddIn.ActiveWindow, WindowProxy).IsChanged Then
                    Dim changedShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3451024), StringTable.ReadString(3451107), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Else
                    Try
                        Dim n_c As String
                        Dim msg_Notificacion As String
                        Dim ERROR_CODE As Integer
                        Dim TEXTO_WHERETE As String
                        Dim posicion As Integer
                        Dim buscando_columnas(98) As String
                        Dim tipos_columnas(98) As String
                        Dim valores_tamaño(98) As Integer

                        buscando_columnas(0) = StringTable.ReadString(787192)
                        buscando_columnas(1) = StringTable.ReadString(916413)
                        buscando_columnas(2) = StringTable.ReadString(3451156)
                        buscando_columnas(3) = StringTable.ReadString(3451173)
                        buscando_columnas(4) = StringTable.ReadString(2610960)
                        buscando_columnas(5) = StringTable.ReadString(3451190)
                        buscando_columnas(6) = StringTable.ReadString(3451207)
                        buscando_columnas(7) = StringTable.ReadString(1700682)
                        buscando_columnas(8) = StringTable.ReadString(3451224)
                        buscando_columnas(9) = StringTable.ReadString(1092845)
                        buscando_columnas(10) = StringTable.ReadString(1092862)
                        buscando_columnas(11) = StringTable.ReadString(1092879)
                        buscando_columnas(12) = StringTable.ReadString(1092896)
                        buscando_columnas(13) = StringTable.ReadString(883893)
                        buscando_columnas(14) = StringTable.ReadString(1446360)
                        buscando_columnas(15) = StringTable.ReadString(2610527)
                        buscando_columnas(16) = StringTable.ReadString(1092912)
                        buscando_columnas(17) = StringTable.ReadString(3318261)
                        buscando_columnas(18) = StringTable.ReadString(3318278)
                        buscando_columnas(19) = StringTable.ReadString(3318295)
                        buscando_columnas(20) = StringTable.ReadString(2094373)
                        buscando_columnas(21) = StringTable.ReadString(1319406)
                        buscando_columnas(22) = StringTable.ReadString(1319389)
                        buscando_columnas(23) = StringTable.ReadString(2095626)
                        buscando_columnas(24) = StringTable.ReadString(2610579)
                        buscando_columnas(25) = StringTable.ReadString(1700665)
                        buscando_columnas(26) = StringTable.ReadString(3451241)
                        buscando_columnas(27) = StringTable.ReadString(3451258)
                        buscando_columnas(28) = StringTable.ReadString(3318354)
                        buscando_columnas(29) = StringTable.ReadString(3318371)
                        buscando_columnas(30) = StringTable.ReadString(922042)
                        buscando_columnas(31) = StringTable.ReadString(787761)
                        buscando_columnas(32) = StringTable.ReadString(1320058)
                        buscando_columnas(33) = StringTable.ReadString(787969)
                        buscando_columnas(34) = StringTable.ReadString(3318405)
                        buscando_columnas(35) = StringTable.ReadString(3318422)
                        buscando_columnas(36) = StringTable.ReadString(3451275)
                        buscando_columnas(37) = StringTable.ReadString(3451292)
                        buscando_columnas(38) = StringTable.ReadString(1319457)
                        buscando_columnas(39) = StringTable.ReadString(3451309)
                        buscando_columnas(40) = StringTable.ReadString(2610926)
                        buscando_columnas(41) = StringTable.ReadString(787024)
                        buscando_columnas(42) = StringTable.ReadString(1093268)
                        buscando_columnas(43) = StringTable.ReadString(1093285)
                        buscando_columnas(44) = StringTable.ReadString(1701107)
                        buscando_columnas(45) = StringTable.ReadString(1701126)
                        buscando_columnas(46) = StringTable.ReadString(2611329)
                        buscando_columnas(47) = StringTable.ReadString(3318831)
                        buscando_columnas(48) = StringTable.ReadString(3318507)
                        buscando_columnas(49) = StringTable.ReadString(3318541)
                        buscando_columnas(50) = StringTable.ReadString(3318524)
                        buscando_columnas(51) = StringTable.ReadString(3451326)
                        buscando_columnas(52) = StringTable.ReadString(3451343)
                        buscando_columnas(53) = StringTable.ReadString(3451360)
                        buscando_columnas(54) = StringTable.ReadString(3451377)
                        buscando_columnas(55) = StringTable.ReadString(3451394)
                        buscando_columnas(56) = StringTable.ReadString(3451411)
                        buscando_columnas(57) = StringTable.ReadString(3451428)
                        buscando_columnas(58) = StringTable.ReadString(3318693)
                        buscando_columnas(59) = StringTable.ReadString(3025204)
                        buscando_columnas(60) = StringTable.ReadString(3025221)
                        buscando_columnas(61) = StringTable.ReadString(3025238)
                        buscando_columnas(62) = StringTable.ReadString(3451457)
                        buscando_columnas(63) = StringTable.ReadString(3451474)
                        buscando_columnas(64) = StringTable.ReadString(3451491)
                        buscando_columnas(65) = StringTable.ReadString(3451518)
                        buscando_columnas(66) = StringTable.ReadString(3451543)
                        buscando_columnas(67) = StringTable.ReadString(3451570)
                        buscando_columnas(68) = StringTable.ReadString(3451597)
                        buscando_columnas(69) = StringTable.ReadString(3451624)
                        buscando_columnas(70) = StringTable.ReadString(3451653)
                        buscando_columnas(71) = StringTable.ReadString(3451682)
                        buscando_columnas(72) = StringTable.ReadString(3451711)
                        buscando_columnas(73) = StringTable.ReadString(3451738)
                        buscando_columnas(74) = StringTable.ReadString(3451765)
                        buscando_columnas(75) = StringTable.ReadString(3451792)
                        buscando_columnas(76) = StringTable.ReadString(3025579)
                        buscando_columnas(77) = StringTable.ReadString(3451819)
                        buscando_columnas(78) = StringTable.ReadString(3319408)
                        buscando_columnas(79) = StringTable.ReadString(1093407)
                        buscando_columnas(80) = StringTable.ReadString(916354)
                        buscando_columnas(81) = StringTable.ReadString(888720)
                        buscando_columnas(82) = StringTable.ReadString(888739)
                        buscando_columnas(83) = StringTable.ReadString(888758)
                        buscando_columnas(84) = StringTable.ReadString(888777)
                        buscando_columnas(85) = StringTable.ReadString(888796)
                        buscando_columnas(86) = StringTable.ReadString(888491)
                        buscando_columnas(87) = StringTable.ReadString(888502)
                        buscando_columnas(88) = StringTable.ReadString(888513)
                        buscando_columnas(89) = StringTable.ReadString(888524)
                        buscando_columnas(90) = StringTable.ReadString(888535)
                        buscando_columnas(91) = StringTable.ReadString(888546)
                        buscando_columnas(92) = StringTable.ReadString(888557)
                        buscando_columnas(93) = StringTable.ReadString(888568)
                        buscando_columnas(94) = StringTable.ReadString(888579)
                        buscando_columnas(95) = StringTable.ReadString(888596)
                        buscando_columnas(96) = StringTable.ReadString(888631)
                        buscando_columnas(97) = StringTable.ReadString(888662)
                        buscando_columnas(98) = StringTable.ReadString(888691)

                        tipos_columnas(0) = StringTable.ReadString(95057)
                        tipos_columnas(1) = StringTable.ReadString(95057)
                        tipos_columnas(2) = StringTable.ReadString(95057)
                        tipos_columnas(3) = StringTable.ReadString(95057)
                        tipos_columnas(4) = StringTable.ReadString(107892)
                        tipos_columnas(5) = StringTable.ReadString(107892)
                        tipos_columnas(6) = StringTable.ReadString(95057)
                        tipos_columnas(7) = StringTable.ReadString(95057)
                        tipos_columnas(8) = StringTable.ReadString(95057)
                        tipos_columnas(9) = StringTable.ReadString(95057)
                        tipos_columnas(10) = StringTable.ReadString(95057)
                        tipos_columnas(11) = StringTable.ReadString(95057)
                        tipos_columnas(12) = StringTable.ReadString(95057)
                        tipos_columnas(13) = StringTable.ReadString(95057)
                        tipos_columnas(14) = StringTable.ReadString(95057)
                        tipos_columnas(15) = StringTable.ReadString(95057)
                        tipos_columnas(16) = StringTable.ReadString(95057)
                        tipos_columnas(17) = StringTable.ReadString(95057)
                        tipos_columnas(18) = StringTable.ReadString(95057)
                        tipos_columnas(19) = StringTable.ReadString(95057)
                        tipos_columnas(20) = StringTable.ReadString(95057)
                        tipos_columnas(21) = StringTable.ReadString(95057)
                        tipos_columnas(22) = StringTable.ReadString(95057)
                        tipos_columnas(23) = StringTable.ReadString(95057)
                        tipos_columnas(24) = StringTable.ReadString(95057)
                        tipos_columnas(25) = StringTable.ReadString(95057)
                        tipos_columnas(26) = StringTable.ReadString(95057)
                        tipos_columnas(27) = StringTable.ReadString(95057)
                        tipos_columnas(28) = StringTable.ReadString(95057)
                        tipos_columnas(29) = StringTable.ReadString(95057)
                        tipos_columnas(30) = StringTable.ReadString(95057)
                        tipos_columnas(31) = StringTable.ReadString(95057)
                        tipos_columnas(32) = StringTable.ReadString(95057)
                        tipos_columnas(33) = StringTable.ReadString(95057)
                        tipos_columnas(34) = StringTable.ReadString(107892)
                        tipos_columnas(35) = StringTable.ReadString(107892)
                        tipos_columnas(36) = StringTable.ReadString(95057)
                        tipos_columnas(37) = StringTable.ReadString(107892)
                        tipos_columnas(38) = StringTable.ReadString(107892)
                        tipos_columnas(39) = StringTable.ReadString(95057)
                        tipos_columnas(40) = StringTable.ReadString(95057)
                        tipos_columnas(41) = StringTable.ReadString(95057)
                        tipos_columnas(42) = StringTable.ReadString(95057)
                        tipos_columnas(43) = StringTable.ReadString(95057)
                        tipos_columnas(44) = StringTable.ReadString(107892)
                        tipos_columnas(45) = StringTable.ReadString(107892)
                        tipos_columnas(46) = StringTable.ReadString(107892)
                        tipos_columnas(47) = StringTable.ReadString(107892)
                        tipos_columnas(48) = StringTable.ReadString(107892)
                        tipos_columnas(49) = StringTable.ReadString(107892)
                        tipos_columnas(50) = StringTable.ReadString(842010)
                        tipos_columnas(51) = StringTable.ReadString(107892)
                        tipos_columnas(52) = StringTable.ReadString(107892)
                        tipos_columnas(53) = StringTable.ReadString(107892)
                        tipos_columnas(54) = StringTable.ReadString(107892)
                        tipos_columnas(55) = StringTable.ReadString(107892)
                        tipos_columnas(56) = StringTable.ReadString(107892)
                        tipos_columnas(57) = StringTable.ReadString(107892)
                        tipos_columnas(58) = StringTable.ReadString(107892)
                        tipos_columnas(59) = StringTable.ReadString(107892)
                        tipos_columnas(60) = StringTable.ReadString(107892)
                        tipos_columnas(61) = StringTable.ReadString(107892)
                        tipos_columnas(62) = StringTable.ReadString(107892)
                        tipos_columnas(63) = StringTable.ReadString(107892)
                        tipos_columnas(64) = StringTable.ReadString(95057)
                        tipos_columnas(65) = StringTable.ReadString(95057)
                        tipos_columnas(66) = StringTable.ReadString(95057)
                        tipos_columnas(67) = StringTable.ReadString(95057)
                        tipos_columnas(68) = StringTable.ReadString(95057)
                        tipos_columnas(69) = StringTable.ReadString(95057)
                        tipos_columnas(70) = StringTable.ReadString(95057)
                        tipos_columnas(71) = StringTable.ReadString(95057)
                        tipos_columnas(72) = StringTable.ReadString(95057)
                        tipos_columnas(73) = StringTable.ReadString(95057)
                        tipos_columnas(74) = StringTable.ReadString(95057)
                        tipos_columnas(75) = StringTable.ReadString(95057)
                        tipos_columnas(76) = StringTable.ReadString(95057)
                        tipos_columnas(77) = StringTable.ReadString(107892)
                        tipos_columnas(78) = StringTable.ReadString(107892)
                        tipos_columnas(79) = StringTable.ReadString(107892)
                        tipos_columnas(80) = StringTable.ReadString(107892)
                        tipos_columnas(81) = StringTable.ReadString(95057)
                        tipos_columnas(82) = StringTable.ReadString(95057)
                        tipos_columnas(83) = StringTable.ReadString(95057)
                        tipos_columnas(84) = StringTable.ReadString(95057)
                        tipos_columnas(85) = StringTable.ReadString(95057)
                        tipos_columnas(86) = StringTable.ReadString(95057)
                        tipos_columnas(87) = StringTable.ReadString(95057)
                        tipos_columnas(88) = StringTable.ReadString(95057)
                        tipos_columnas(89) = StringTable.ReadString(95057)
                        tipos_columnas(90) = StringTable.ReadString(95057)
                        tipos_columnas(91) = StringTable.ReadString(95057)
                        tipos_columnas(92) = StringTable.ReadString(95057)
                        tipos_columnas(93) = StringTable.ReadString(95057)
                        tipos_columnas(94) = StringTable.ReadString(95057)
                        tipos_columnas(95) = StringTable.ReadString(95057)
                        tipos_columnas(96) = StringTable.ReadString(95057)
                        tipos_columnas(97) = StringTable.ReadString(95057)
                        tipos_columnas(98) = StringTable.ReadString(95057)

                        valores_tamaño(0) = 15
                        valores_tamaño(1) = 64
                        valores_tamaño(2) = 15
                        valores_tamaño(3) = 64
                        valores_tamaño(4) = 1
                        valores_tamaño(5) = 2
                        valores_tamaño(6) = 10
                        valores_tamaño(7) = 15
                        valores_tamaño(8) = 60
                        valores_tamaño(9) = 60
                        valores_tamaño(10) = 60
                        valores_tamaño(11) = 60
                        valores_tamaño(12) = 35
                        valores_tamaño(13) = 29
                        valores_tamaño(14) = 10
                        valores_tamaño(15) = 6
                        valores_tamaño(16) = 60
                        valores_tamaño(17) = 21
                        valores_tamaño(18) = 21
                        valores_tamaño(19) = 21
                        valores_tamaño(20) = 21
                        valores_tamaño(21) = 15
                        valores_tamaño(22) = 15
                        valores_tamaño(23) = 3
                        valores_tamaño(24) = 15
                        valores_tamaño(25) = 15
                        valores_tamaño(26) = 15
                        valores_tamaño(27) = 20
                        valores_tamaño(28) = 30
                        valores_tamaño(29) = 30
                        valores_tamaño(30) = 8000
                        valores_tamaño(31) = 15
                        valores_tamaño(32) = 15
                        valores_tamaño(33) = 20
                        valores_tamaño(34) = 2
                        valores_tamaño(35) = 2
                        valores_tamaño(36) = 3
                        valores_tamaño(37) = 21
                        valores_tamaño(38) = 21
                        valores_tamaño(39) = 11
                        valores_tamaño(40) = 25
                        valores_tamaño(41) = 15
                        valores_tamaño(42) = 20
                        valores_tamaño(43) = 20
                        valores_tamaño(44) = 2
                        valores_tamaño(45) = 2
                        valores_tamaño(46) = 2
                        valores_tamaño(47) = 2
                        valores_tamaño(48) = 2
                        valores_tamaño(49) = 21
                        valores_tamaño(50) = 21
                        valores_tamaño(51) = 2
                        valores_tamaño(52) = 21
                        valores_tamaño(53) = 2
                        valores_tamaño(54) = 21
                        valores_tamaño(55) = 2
                        valores_tamaño(56) = 21
                        valores_tamaño(57) = 1
                        valores_tamaño(58) = 2
                        valores_tamaño(59) = 1
                        valores_tamaño(60) = 1
                        valores_tamaño(61) = 1
                        valores_tamaño(62) = 1
                        valores_tamaño(63) = 2
                        valores_tamaño(64) = 75
                        valores_tamaño(65) = 75
                        valores_tamaño(66) = 75
                        valores_tamaño(67) = 75
                        valores_tamaño(68) = 75
                        valores_tamaño(69) = 75
                        valores_tamaño(70) = 75
                        valores_tamaño(71) = 75
                        valores_tamaño(72) = 75
                        valores_tamaño(73) = 75
                        valores_tamaño(74) = 75
                        valores_tamaño(75) = 75
                        valores_tamaño(76) = 75
                        valores_tamaño(77) = 1
                        valores_tamaño(78) = 1
                        valores_tamaño(79) = 1
                        valores_tamaño(80) = 2
                        valores_tamaño(81) = 50
                        valores_tamaño(82) = 50
                        valores_tamaño(83) = 50
                        valores_tamaño(84) = 8000
                        valores_tamaño(85) = 8000
                        valores_tamaño(86) = 200
                        valores_tamaño(87) = 200
                        valores_tamaño(88) = 200
                        valores_tamaño(89) = 200
                        valores_tamaño(90) = 200
                        valores_tamaño(91) = 200
                        valores_tamaño(92) = 200
                        valores_tamaño(93) = 200
                        valores_tamaño(94) = 1000
                        valores_tamaño(95) = 200
                        valores_tamaño(96) = 1000
                        valores_tamaño(97) = 1000
                        valores_tamaño(98) = 1000

                        Dim nombre_exacto_columna As String

                        For posicion = 0 To data_Upload.Columns.Count - 1
                            n_c = CStr(LookupHandlers.ExtractAlphanumericToken(data_Upload.Rows(0).Item(posicion).ToString))
                            If StringTable.ReadString(918280).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(787192)
                            ElseIf StringTable.ReadString(918321).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(916413)
                            ElseIf StringTable.ReadString(3451848).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451156)
                            ElseIf StringTable.ReadString(3451903).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451173)
                            ElseIf StringTable.ReadString(3451958).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(2610960)
                            ElseIf StringTable.ReadString(3451983).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451190)
                            ElseIf StringTable.ReadString(3452032).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451207)
                            ElseIf StringTable.ReadString(3452083).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1700682)
                            ElseIf StringTable.ReadString(3452202).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451224)
                            ElseIf StringTable.ReadString(3452253).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1092845)
                            ElseIf StringTable.ReadString(3452294).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1092862)
                            ElseIf StringTable.ReadString(3452335).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1092879)
                            ElseIf StringTable.ReadString(1448915).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1092896)
                            ElseIf StringTable.ReadString(1448940).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(883893)
                            ElseIf StringTable.ReadString(1448969).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1446360)
                            ElseIf StringTable.ReadString(3320670).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(2610527)
                            ElseIf StringTable.ReadString(1449039).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1092912)
                            ElseIf StringTable.ReadString(3452376).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318261)
                            ElseIf StringTable.ReadString(3452439).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318278)
                            ElseIf StringTable.ReadString(3452502).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318295)
                            ElseIf StringTable.ReadString(3452539).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(2094373)
                            ElseIf StringTable.ReadString(1916068).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1319406)
                            ElseIf StringTable.ReadString(1704706).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1319389)
                            ElseIf StringTable.ReadString(3320901).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(2095626)
                            ElseIf StringTable.ReadString(3452582).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(2610579)
                            ElseIf StringTable.ReadString(3452720).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1700665)
                            ElseIf StringTable.ReadString(3452839).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451241)
                            ElseIf StringTable.ReadString(3452962).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451258)
                            ElseIf StringTable.ReadString(3453073).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318354)
                            ElseIf StringTable.ReadString(3453132).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318371)
                            ElseIf StringTable.ReadString(3322129).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(922042)
                            ElseIf StringTable.ReadString(921003).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(787761)
                            ElseIf StringTable.ReadString(1393404).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1320058)
                            ElseIf StringTable.ReadString(3321885).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(787969)
                            ElseIf StringTable.ReadString(3321938).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318405)
                            ElseIf StringTable.ReadString(3322001).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318422)
                            ElseIf StringTable.ReadString(3453191).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451275)
                            ElseIf StringTable.ReadString(3453246).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451292)
                            ElseIf StringTable.ReadString(3453295).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1319457)
                            ElseIf StringTable.ReadString(3453346).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451309)
                            ElseIf StringTable.ReadString(3324009).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(2610926)
                            ElseIf StringTable.ReadString(1703835).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(787024)
                            ElseIf StringTable.ReadString(3453393).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1093268)
                            ElseIf StringTable.ReadString(3453468).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1093285)
                            ElseIf StringTable.ReadString(3453543).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1701107)
                            ElseIf StringTable.ReadString(3453610).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1701126)
                            ElseIf StringTable.ReadString(3453707).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(2611329)
                            ElseIf StringTable.ReadString(3323788).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318831)
                            ElseIf StringTable.ReadString(3322466).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318507)
                            ElseIf StringTable.ReadString(3322594).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318541)
                            ElseIf StringTable.ReadString(3322527).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318524)
                            ElseIf StringTable.ReadString(3453766).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451326)
                            ElseIf StringTable.ReadString(3453902).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451343)
                            ElseIf StringTable.ReadString(3454021).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451360)
                            ElseIf StringTable.ReadString(3454100).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451377)
                            ElseIf StringTable.ReadString(3454207).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451394)
                            ElseIf StringTable.ReadString(3454274).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451411)
                            ElseIf StringTable.ReadString(3454385).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451428)
                            ElseIf StringTable.ReadString(3323234).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3318693)
                            ElseIf StringTable.ReadString(3324129).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3025204)
                            ElseIf StringTable.ReadString(3324248).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3025221)
                            ElseIf StringTable.ReadString(3324359).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3025238)
                            ElseIf StringTable.ReadString(3454448).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451457)
                            ElseIf StringTable.ReadString(3454563).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451474)
                            ElseIf StringTable.ReadString(3454668).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451491)
                            ElseIf StringTable.ReadString(3454725).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451518)
                            ElseIf StringTable.ReadString(3454802).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451543)
                            ElseIf StringTable.ReadString(3454895).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451570)
                            ElseIf StringTable.ReadString(3454980).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451597)
                            ElseIf StringTable.ReadString(3455057).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451624)
                            ElseIf StringTable.ReadString(3455126).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451653)
                            ElseIf StringTable.ReadString(3455203).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451682)
                            ElseIf StringTable.ReadString(3455280).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451711)
                            ElseIf StringTable.ReadString(3455343).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451738)
                            ElseIf StringTable.ReadString(3455398).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451765)
                            ElseIf StringTable.ReadString(3455463).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451792)
                            ElseIf StringTable.ReadString(3455544).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3025579)
                            ElseIf StringTable.ReadString(3455635).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3451819)
                            ElseIf StringTable.ReadString(3326352).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(3319408)
                            ElseIf StringTable.ReadString(3455809).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(1093407)
                            ElseIf StringTable.ReadString(921327).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(916354)
                            ElseIf StringTable.ReadString(1157050).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888720)
                            ElseIf StringTable.ReadString(1157141).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888739)
                            ElseIf StringTable.ReadString(1157232).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888758)
                            ElseIf StringTable.ReadString(1157323).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888777)
                            ElseIf StringTable.ReadString(1157414).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888796)
                            ElseIf StringTable.ReadString(3370836).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888491)
                            ElseIf StringTable.ReadString(3370879).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888502)
                            ElseIf StringTable.ReadString(3370926).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888513)
                            ElseIf StringTable.ReadString(3370965).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888524)
                            ElseIf StringTable.ReadString(3370994).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888535)
                            ElseIf StringTable.ReadString(3371023).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888546)
                            ElseIf StringTable.ReadString(3371058).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888557)
                            ElseIf StringTable.ReadString(3371111).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888568)
                            ElseIf StringTable.ReadString(3371164).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888579)
                            ElseIf StringTable.ReadString(3371227).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888596)
                            ElseIf StringTable.ReadString(3371302).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888631)
                            ElseIf StringTable.ReadString(3371371).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888662)
                            ElseIf StringTable.ReadString(3371436).Contains(n_c) And n_c.Length > 2 Then
                                data_Upload.Columns(posicion).ColumnName = StringTable.ReadString(888691)
                            End If
                        Next

                        If data_Upload.Columns.IndexOf(StringTable.ReadString(787192)) = -1 Then
                            Dim missingShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3455965), StringTable.ReadString(3451107), 0, 16, "", Nothing, StringTable.ReadString(12546))
                            Exit Sub
                        End If

                        nombre_exacto_columna = ""
                        nombre_exacto_columna = BuildFieldList(data_Upload, buscando_columnas)
                        If nombre_exacto_columna <> "" Then
                            If CShort(DictionaryAddIn.PromptLogin(nombre_exacto_columna, StringTable.ReadString(1023725) & DictionaryAddIn.MessageKey51, "", 4, 16, "", Color.Gold, StringTable.ReadString(12546), "", "", "")) <> 6 Then
                                Exit Sub
                            End If
                        End If

                        For posicion = 0 To buscando_columnas.Length - 1
                            If data_Upload.Columns.IndexOf(buscando_columnas(posicion)) = -1 Then
                                data_Upload.Columns.Add(buscando_columnas(posicion))
                            End If
                        Next

                        cmdTxt = StringTable.ReadString(96495)
                        cmdTxt += StringTable.ReadString(3456135)
                        cmdTxt += StringTable.ReadString(3456279)
                        cmd_verifica = StringTable.ReadString(3461575)

                        For fila As Integer = 1 To data_Upload.Rows.Count - 1
                            cmdTxt += StringTable.ReadString(3461757)

                            For posicion = 0 To buscando_columnas.Length - 1
                                cmdTxt = cmdTxt & buscando_columnas(posicion).ToString.Trim & StringTable.ReadString(798982)
                            Next
                            cmdTxt = Mid(cmdTxt, 1, Len(cmdTxt) - 2) & StringTable.ReadString(892211)

                            For posicion = 0 To buscando_columnas.Length - 1
                                If buscando_columnas(posicion) = StringTable.ReadString(787192) Then
                                    cmd_verifica = cmd_verifica & StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.Trim, valores_tamaño(0), "") & StringTable.ReadString(794799)
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(2610960) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3332718), StringTable.ReadString(3332737), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(2610960), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                        Case Else
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = ""
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3451190) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(1053814), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1142074), StringTable.ReadString(13384)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13384)
                                        Case StringTable.ReadString(3461806), StringTable.ReadString(1988282), StringTable.ReadString(13387)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13387)
                                        Case Else
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = ""
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(1701107) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3461825), StringTable.ReadString(3461854), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1713935), StringTable.ReadString(1713928), StringTable.ReadString(13384)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13384)
                                        Case StringTable.ReadString(1713952), StringTable.ReadString(875887), StringTable.ReadString(13387)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13387)
                                        Case StringTable.ReadString(782620), StringTable.ReadString(782647), StringTable.ReadString(1713969), StringTable.ReadString(13390)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13390)
                                        Case StringTable.ReadString(1713990), StringTable.ReadString(1713976), StringTable.ReadString(1713983), StringTable.ReadString(13393)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13393)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(2611329) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(878344), StringTable.ReadString(1713983), StringTable.ReadString(107892), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(2633738), StringTable.ReadString(3461869), StringTable.ReadString(1235911), StringTable.ReadString(13384)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13384)
                                        Case StringTable.ReadString(2633751), StringTable.ReadString(2633774), StringTable.ReadString(107705), StringTable.ReadString(13387)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13387)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3318507) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3332823), StringTable.ReadString(3461878), StringTable.ReadString(107892), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(3332808), StringTable.ReadString(3461889), StringTable.ReadString(842010), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1320351), StringTable.ReadString(3461898), StringTable.ReadString(3461907), StringTable.ReadString(1160277), StringTable.ReadString(13384)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13384)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3451326) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3461914), StringTable.ReadString(3461933), StringTable.ReadString(107892), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(1320351), StringTable.ReadString(3461898), StringTable.ReadString(3461907), StringTable.ReadString(1160277), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3451360) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3332842), StringTable.ReadString(3461944), StringTable.ReadString(1855387), StringTable.ReadString(107892), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(885182), StringTable.ReadString(3461957), StringTable.ReadString(3461968), StringTable.ReadString(3461975), StringTable.ReadString(1426600), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(1320351), StringTable.ReadString(3461898), StringTable.ReadString(3461907), StringTable.ReadString(1160277), StringTable.ReadString(13384)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13384)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3451394) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3332859), StringTable.ReadString(3461980), StringTable.ReadString(3461997), StringTable.ReadString(90086), StringTable.ReadString(107892), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(885182), StringTable.ReadString(3461957), StringTable.ReadString(3461968), StringTable.ReadString(3461975), StringTable.ReadString(1426600), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(3332880), StringTable.ReadString(865692), StringTable.ReadString(3462012), StringTable.ReadString(95048), StringTable.ReadString(13384)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13384)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3451428) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3462017), StringTable.ReadString(3462042), StringTable.ReadString(3462059), StringTable.ReadString(107705), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(3462066), StringTable.ReadString(3462081), StringTable.ReadString(782691), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3318693) Then
                                    Dim valor As String = Replace(Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3462088), StringTable.ReadString(3462133), StringTable.ReadString(3462154), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(3462161), StringTable.ReadString(3462208), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3025204) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3462215), StringTable.ReadString(1236041), StringTable.ReadString(3462242), StringTable.ReadString(3462263), StringTable.ReadString(107705), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(3462270), StringTable.ReadString(3462287), StringTable.ReadString(95048), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3025221) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3462215), StringTable.ReadString(1236041), StringTable.ReadString(3462242), StringTable.ReadString(3462263), StringTable.ReadString(107705), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(3462270), StringTable.ReadString(3462287), StringTable.ReadString(95048), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3025238) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3462215), StringTable.ReadString(1236041), StringTable.ReadString(3462242), StringTable.ReadString(3462263), StringTable.ReadString(107705), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(3462270), StringTable.ReadString(3462287), StringTable.ReadString(95048), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3451457) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3462215), StringTable.ReadString(1236041), StringTable.ReadString(3462242), StringTable.ReadString(3462263), StringTable.ReadString(107705), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(3462270), StringTable.ReadString(3462287), StringTable.ReadString(95048), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3451474) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(1461861), StringTable.ReadString(3462298), StringTable.ReadString(1461880), StringTable.ReadString(782728), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(1919924), StringTable.ReadString(3462307), StringTable.ReadString(1160317), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(3319408) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3462316), StringTable.ReadString(3462361), StringTable.ReadString(3462384), StringTable.ReadString(3462395), StringTable.ReadString(3462402), StringTable.ReadString(3462407), StringTable.ReadString(107705), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(3462416), StringTable.ReadString(3462451), StringTable.ReadString(3462478), StringTable.ReadString(3462499), StringTable.ReadString(3462504), StringTable.ReadString(782728), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(1093407) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(3462511), StringTable.ReadString(3462534), StringTable.ReadString(1236041), StringTable.ReadString(107705), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(2118338), StringTable.ReadString(2108289), StringTable.ReadString(1426600), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                        Case StringTable.ReadString(3462551), StringTable.ReadString(3462678), StringTable.ReadString(3462731), StringTable.ReadString(3462756), StringTable.ReadString(782728)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If buscando_columnas(posicion) = StringTable.ReadString(916354) Then
                                    Dim valor As String = Replace(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.ToUpper.Trim, StringTable.ReadString(108849), "")
                                    Select Case valor
                                        Case StringTable.ReadString(89498), StringTable.ReadString(1236024), StringTable.ReadString(95054), StringTable.ReadString(13378)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13378)
                                        Case StringTable.ReadString(39355), StringTable.ReadString(5582), StringTable.ReadString(13381)
                                            data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = StringTable.ReadString(13381)
                                    End Select
                                End If

                                If (buscando_columnas(posicion) = StringTable.ReadString(3318261) Or buscando_columnas(posicion) = StringTable.ReadString(3318278) Or buscando_columnas(posicion) = StringTable.ReadString(3318295) Or buscando_columnas(posicion) = StringTable.ReadString(2094373)) And Not IsDBNull(data_Upload.Rows(fila).Item(buscando_columnas(posicion))) Then
                                    data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = CallByName(CallByName(CallByName(CallByName(CallByName(data_Upload.Rows(fila).Item(buscando_columnas(posicion)), StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(108101), ""), StringTable.ReadString(2118308), CallType.Get, StringTable.ReadString(113201), ""), StringTable.ReadString(2118323), CallType.Get, StringTable.ReadString(12139), ""), StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(108849), ""), StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(1461514), "").ToString.ToUpper.Trim
                                End If

                                Select Case buscando_columnas(posicion)
                                    Case StringTable.ReadString(3451491), StringTable.ReadString(3451518), StringTable.ReadString(3451543), StringTable.ReadString(3451570), StringTable.ReadString(3451597), StringTable.ReadString(3451624), StringTable.ReadString(3451653), StringTable.ReadString(3451682), StringTable.ReadString(3451711), StringTable.ReadString(3451738), StringTable.ReadString(3451765), StringTable.ReadString(3451792), StringTable.ReadString(3025579)
                                        data_Upload.Rows(fila).Item(buscando_columnas(posicion)) = LookupHandlers.LookupAccountNumber(CStr(IIf(IsDBNull(data_Upload.Rows(fila).Item(buscando_columnas(posicion))), "", data_Upload.Rows(fila).Item(buscando_columnas(posicion)))), "")
                                End Select

                                If tipos_columnas(posicion) = StringTable.ReadString(107892) Then
                                    cmdTxt = cmdTxt + LookupHandlers.FormatAmount2(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                                ElseIf tipos_columnas(posicion) = StringTable.ReadString(842010) Then
                                    cmdTxt = cmdTxt + LookupHandlers.FormatAmount(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                                ElseIf tipos_columnas(posicion) = StringTable.ReadString(107705) Then
                                    cmdTxt = cmdTxt & If(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.Trim, StringTable.ReadString(841564)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                                ElseIf tipos_columnas(posicion) = StringTable.ReadString(95057) Then
                                    cmdTxt = cmdTxt & LookupHandlers.FormatQuotedSegment(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.Trim, valores_tamaño(posicion), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                                Else
                                    cmdTxt = cmdTxt & If(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(data_Upload.Rows(fila).Item(buscando_columnas(posicion)).ToString.Trim, valores_tamaño(posicion), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                                End If
                            Next
                            cmdTxt = Mid(cmdTxt, 1, Len(cmdTxt) - 2) & StringTable.ReadString(794957)
                        Next

                        cmdTxt = cmdTxt & StringTable.ReadString(3462769).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                        cmdTxt += StringTable.ReadString(3494467)
                        cmdTxt += StringTable.ReadString(910160)

                        If Right(cmd_verifica.Trim, 1) = StringTable.ReadString(96368) Then
                            cmd_verifica = cmd_verifica.Substring(0, cmd_verifica.Length - 1)
                        End If
                        cmd_verifica += StringTable.ReadString(12139)

                        DictionaryAddIn.EnsureConnected(False)
                        sqlcmd.Connection = DictionaryAddIn.Connection
                        sqlcmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                        sqlcmd.CommandType = CommandType.Text
                        sqlcmd.CommandText = cmd_verifica
                        sqlRdr = sqlcmd.ExecuteReader
                        TEXTO_WHERETE = StringTable.ReadString(92492)
                        ERROR_CODE = 0
                        While sqlRdr.Read
                            If ERROR_CODE < 5 Then
                                TEXTO_WHERETE = TEXTO_WHERETE & sqlRdr(0).ToString & StringTable.ReadString(96495) & sqlRdr(1).ToString & StringTable.ReadString(16995)
                            End If
                            If ERROR_CODE = 5 Then
                                TEXTO_WHERETE += StringTable.ReadString(2975935)
                            End If
                            ERROR_CODE += 1
                        End While
                        sqlRdr.Close()

                        If ERROR_CODE > 0 Then
                            If MessageBox.Show(StringTable.ReadString(3494611) & ERROR_CODE.ToString & StringTable.ReadString(2976242) & TEXTO_WHERETE & StringTable.ReadString(852650), StringTable.ReadString(3094769), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                                Exit Sub
                            End If
                        End If

                        sqlcmd.Connection = DictionaryAddIn.Connection
                        sqlcmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                        sqlcmd.CommandType = CommandType.Text
                        sqlcmd.CommandText = StringTable.ReadString(910211)
                        sqlcmd.ExecuteNonQuery()
                        sqlcmd.CommandText = StringTable.ReadString(910425)
                        sqlcmd.ExecuteNonQuery()

                        sqlcmd.CommandText = cmdTxt
                        Dim parametro_1 As SqlParameter = sqlcmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                        sqlcmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                        DictionaryAddIn.BypassTriggers = True
                        Dim registros_afectados As Integer
                        Try
                            registros_afectados = sqlcmd.ExecuteNonQuery
                            msg_Notificacion = sqlcmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                        Finally
                            DictionaryAddIn.BypassTriggers = False
                            sqlcmd.CommandText = StringTable.ReadString(910211)
                            Dim registros_finales As Integer = sqlcmd.ExecuteNonQuery
                        End Try

                        Dim doneShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3494887) & msg_Notificacion.Trim, StringTable.ReadString(3494942), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                        Clipboard.Clear()

                    Catch ex1 As Exception
                        Dim errorShown As Boolean = DictionaryAddIn.ShowMessage(ex1.Message, StringTable.ReadString(3494989), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                    End Try
                End If
            End If
        End Sub

    End Class
End Namespace
