Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports System.Runtime.InteropServices


Namespace App
Partial Class ClickHandlers
    Public Shared Sub ImportSheet()

        Dim dgPayments As New DataTable, sqlcmd As New SqlClient.SqlCommand
        Dim cSql As String, cErrStr As String, t As Date, iRowsAffected As Integer, dAmount As Decimal
        Dim cErrString As String


        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), _
                                             0, 0, 0, Color.Red, StringTable.ReadString(12546))
            GoTo EndOfFile
        End If

        If Not LookupHandlers.PasteClipboardIntoTable(dgPayments) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1091106) & DictionaryAddIn.AppTitle & StringTable.ReadString(795755), StringTable.ReadString(1091320) & DictionaryAddIn.AppTitle, 0, 4, 16) = MsgBoxResult.Yes Then
                Call ClipboardReporter.ShowPasteHelp()
            End If
            GoTo EndOfFile
        End If

        If DictionaryAddIn.IsBlocked Then
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), _
                                             0, 0, "", Nothing, StringTable.ReadString(12546))
            GoTo EndOfFile
        End If

        If DictionaryAddIn.IsProcessing Then
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), _
                                             0, 0, "", Nothing, StringTable.ReadString(12546))
            GoTo EndOfFile
        End If

        If DictionaryAddIn.CurrentWindow.IsChanged Then
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(1124210), StringTable.ReadString(1091320) & DictionaryAddIn.AppTitle, _
                                             0, 0, "", Nothing, StringTable.ReadString(12546))
            GoTo EndOfFile
        End If

        Try

            Dim strArrayBank(11) As String, intArayBank(11) As Integer, cFormatos(11) As String, cColumName As String, iColumnCount As Integer

            strArrayBank(0) = StringTable.ReadString(788034)
            strArrayBank(1) = StringTable.ReadString(1124307)
            strArrayBank(2) = StringTable.ReadString(787492)
            strArrayBank(3) = StringTable.ReadString(1124328)
            strArrayBank(4) = StringTable.ReadString(1124343)
            strArrayBank(5) = StringTable.ReadString(1124360)
            strArrayBank(6) = StringTable.ReadString(1124375)
            strArrayBank(7) = StringTable.ReadString(1124394)
            strArrayBank(8) = StringTable.ReadString(1124411)
            strArrayBank(9) = StringTable.ReadString(1124426)
            strArrayBank(10) = StringTable.ReadString(1124439)
            strArrayBank(11) = StringTable.ReadString(1124452)

            cFormatos(0) = StringTable.ReadString(95057)
            cFormatos(1) = StringTable.ReadString(95057)
            cFormatos(2) = StringTable.ReadString(95057)
            cFormatos(3) = StringTable.ReadString(107705)
            cFormatos(4) = StringTable.ReadString(107705)
            cFormatos(5) = StringTable.ReadString(107892)
            cFormatos(6) = StringTable.ReadString(107892)
            cFormatos(7) = StringTable.ReadString(107892)
            cFormatos(8) = StringTable.ReadString(107892)
            cFormatos(9) = StringTable.ReadString(95057)
            cFormatos(10) = StringTable.ReadString(95057)
            cFormatos(11) = StringTable.ReadString(95057)

            intArayBank(0) = 15
            intArayBank(1) = 7
            intArayBank(2) = 15
            intArayBank(3) = 12
            intArayBank(4) = 12
            intArayBank(5) = 11
            intArayBank(6) = 11
            intArayBank(7) = 11
            intArayBank(8) = 11
            intArayBank(9) = 31
            intArayBank(10) = 31
            intArayBank(11) = 4



            For iColumnCount = 0 To dgPayments.Columns.Count - 1

                cColumName = LookupHandlers.ExtractAlphanumericToken(dgPayments.Rows(0).Item(iColumnCount).ToString())

                If StringTable.ReadString(1124469).Contains(cColumName) And cColumName.Length > 2 Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(788034)

                ElseIf cColumName.Length < 2 Then
                    ' A blank or one-letter header maps to no column.

                ElseIf StringTable.ReadString(1124542).Contains(cColumName) Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124307)

                ElseIf StringTable.ReadString(1124601).Contains(cColumName) Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124452)

                ElseIf StringTable.ReadString(1124660).Contains(cColumName) Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(787492)

                ElseIf StringTable.ReadString(1124725).Contains(cColumName) Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124328)

                ElseIf StringTable.ReadString(1124766).Contains(cColumName) Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124343)

                ElseIf StringTable.ReadString(1124805).Contains(cColumName) Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124360)

                ElseIf StringTable.ReadString(1124836).Contains(cColumName) Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124375)

                ElseIf StringTable.ReadString(1124883).Contains(cColumName) And cColumName.Length > 2 Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124394)

                ElseIf StringTable.ReadString(1124936).Contains(cColumName) And cColumName.Length > 2 Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124411)

                ElseIf StringTable.ReadString(1124991).Contains(cColumName) And cColumName.Length > 2 Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124426)

                ElseIf StringTable.ReadString(1125024).Contains(cColumName) And cColumName.Length > 2 Then

                    dgPayments.Columns(iColumnCount).ColumnName = StringTable.ReadString(1124439)

                End If
            Next

            If dgPayments.Columns.IndexOf(StringTable.ReadString(788034)) = -1 Or dgPayments.Columns.IndexOf(StringTable.ReadString(1124307)) = -1 Or dgPayments.Columns.IndexOf(StringTable.ReadString(787492)) = -1 Or dgPayments.Columns.IndexOf(StringTable.ReadString(1124328)) = -1 Or dgPayments.Columns.IndexOf(StringTable.ReadString(1124343)) = -1 Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(1125051), StringTable.ReadString(1091320) & DictionaryAddIn.AppTitle, 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            For iColumnCount = 0 To strArrayBank.Length - 1

                If dgPayments.Columns.IndexOf(strArrayBank(iColumnCount)) = -1 Then
                    dgPayments.Columns.Add(strArrayBank(iColumnCount))
                End If

            Next

            sqlcmd.Connection = DictionaryAddIn.Connection
            sqlcmd.CommandTimeout = DictionaryAddIn.SqlCommandTimeout

            sqlcmd.CommandType = CommandType.Text

            cErrStr = ""

            dgPayments.Rows(0).Delete()

            cSql = StringTable.ReadString(1061910)
            cSql += StringTable.ReadString(1125249)
            cSql += StringTable.ReadString(1125421)
            cSql += StringTable.ReadString(1063538)

            For iRowCounter As Integer = 0 To dgPayments.Rows.Count - 1
                cSql += StringTable.ReadString(1126119)
                For iColumnCount = 0 To strArrayBank.Length - 1
                    cSql += strArrayBank(iColumnCount).ToString.Trim & StringTable.ReadString(798982)
                Next
                cSql = Mid(cSql, 1, Len(cSql) - 2) + StringTable.ReadString(892211)


                For iColumnCount = 0 To strArrayBank.Length - 1
                    If strArrayBank(iColumnCount) = StringTable.ReadString(1124426) Then
                        Select Case dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.ToUpper().Replace(StringTable.ReadString(108849), "").Trim
                            Case StringTable.ReadString(878344), ""
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1126182)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13384)
                            Case StringTable.ReadString(1126191)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13387)
                            Case StringTable.ReadString(1126206)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13390)
                            Case StringTable.ReadString(1126223)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13393)
                            Case StringTable.ReadString(1126240)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(842347)
                            Case StringTable.ReadString(1126269)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(1100630)
                            Case StringTable.ReadString(1126278)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(1100653)
                            Case StringTable.ReadString(1126307)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(1100682)
                        End Select
                    End If

                    If strArrayBank(iColumnCount) = StringTable.ReadString(1124439) Then
                        Select Case dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.ToUpper().Replace(StringTable.ReadString(108849), "").Trim
                            Case "", StringTable.ReadString(878344)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1126342)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13384)
                            Case StringTable.ReadString(1126357)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13387)
                        End Select
                    End If

                    If strArrayBank(iColumnCount) = StringTable.ReadString(1124452) Then
                        Select Case dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.ToUpper().Replace(StringTable.ReadString(108849), "").Trim
                            Case StringTable.ReadString(1126376), StringTable.ReadString(1126395), StringTable.ReadString(13381)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13381)
                            Case StringTable.ReadString(1126404), StringTable.ReadString(1126425), StringTable.ReadString(13384)
                                dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)) = StringTable.ReadString(13384)
                        End Select
                    End If

                    If dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim = StringTable.ReadString(841564) Then
                        cSql += dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim & StringTable.ReadString(798982)
                    ElseIf cFormatos(iColumnCount) = StringTable.ReadString(107892) Then
                        If IsNumeric(dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Replace(StringTable.ReadString(96368), "")) = False And dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim <> "" Then
                            cErrStr += StringTable.ReadString(1126436) & iRowCounter.ToString.Trim & StringTable.ReadString(863607) & dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString & StringTable.ReadString(16995)
                        End If
                        cSql = cSql + LookupHandlers.FormatAmount2(dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                    ElseIf cFormatos(iColumnCount) = StringTable.ReadString(107705) And dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim <> "" Then
                        If IsDate(dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Replace(StringTable.ReadString(108849), "")) = False Then
                            cErrStr += StringTable.ReadString(1126497) & iRowCounter.ToString.Trim & StringTable.ReadString(863607) & dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString & StringTable.ReadString(16995)
                        End If
                        cSql &= If(dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                    ElseIf cFormatos(iColumnCount) = StringTable.ReadString(95057) Then
                        cSql &= If(dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim = "", StringTable.ReadString(841564), LookupHandlers.FormatQuotedSegment(dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim, intArayBank(iColumnCount), "")) & StringTable.ReadString(798982)
                    Else
                        cSql += StringTable.ReadString(18808) & dgPayments.Rows(iRowCounter).Item(strArrayBank(iColumnCount)).ToString.Trim + StringTable.ReadString(827095)
                    End If
                Next

                cSql = Mid(cSql, 1, Len(cSql) - 2) + StringTable.ReadString(794957)

            Next

            If cErrStr <> "" Then
                Call DictionaryAddIn.ShowMessage(cErrStr, StringTable.ReadString(1126540) & DictionaryAddIn.AppTitle, 0, 0, "", Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            cSql += StringTable.ReadString(1063644)
            cSql += StringTable.ReadString(1063663)
            cSql += StringTable.ReadString(1063690)
            cSql += StringTable.ReadString(1063924)
            cSql += StringTable.ReadString(96495)
            cSql += StringTable.ReadString(1126569).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) + StringTable.ReadString(87886)
            cSql += StringTable.ReadString(1139135)
            cSql += StringTable.ReadString(910160)


            sqlcmd.Connection = DictionaryAddIn.Connection
            sqlcmd.CommandType = CommandType.Text
            sqlcmd.CommandText = cSql

            sqlcmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
            sqlcmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

            Call DictionaryAddIn.WriteSessionLog(StringTable.ReadString(1083769), StringTable.ReadString(1139305), "", "")

            DictionaryAddIn.IsExecutingSql = True

            iRowsAffected = sqlcmd.ExecuteNonQuery()

            DictionaryAddIn.IsExecutingSql = False

            cErrString = sqlcmd.Parameters(StringTable.ReadString(912677)).Value.ToString.Trim

            If cErrString <> "" Then
                Call DictionaryAddIn.ShowMessage(cErrString, StringTable.ReadString(1139362) & DictionaryAddIn.AppTitle, 0, 0, "", Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            cSql = ""

            Dim asoc As String = ""

            asoc += StringTable.ReadString(1139397)
            asoc += StringTable.ReadString(1139611)
            asoc += StringTable.ReadString(1139678)

            For Each itr In dgPayments.Rows
                asoc += StringTable.ReadString(1139751)
                If itr(StringTable.ReadString(788034)).ToString.Trim <> "" Then
                    asoc += StringTable.ReadString(1139806) & itr(StringTable.ReadString(788034)).ToString.Trim & StringTable.ReadString(1056540)
                End If
                asoc += StringTable.ReadString(1139863)
                If itr(StringTable.ReadString(1124307)).ToString.Trim <> "" Then
                    asoc += StringTable.ReadString(1139924) & itr(StringTable.ReadString(1124307)).ToString.Trim & StringTable.ReadString(1056540)
                End If
                asoc += StringTable.ReadString(1139987)

                If itr(StringTable.ReadString(1124452)).ToString.Trim = StringTable.ReadString(841564) Then itr(StringTable.ReadString(1124452)) = ""

                If itr(StringTable.ReadString(1124452)).ToString.Trim = StringTable.ReadString(13384) Then

                    asoc += StringTable.ReadString(1140088)
                    asoc += StringTable.ReadString(1140195)

                    If itr(StringTable.ReadString(1124360)).ToString.Trim <> "" Then
                        dAmount = Val(itr(StringTable.ReadString(1124360)).ToString.Replace(",", "")) * 100
                        asoc += StringTable.ReadString(1140268) & dAmount.ToString & StringTable.ReadString(1056540)
                    End If

                End If

                If itr(StringTable.ReadString(787492)).ToString.Trim <> "" Then
                    asoc += StringTable.ReadString(1140343)
                    If itr(StringTable.ReadString(787492)).ToString.Trim <> "" Then
                        asoc += StringTable.ReadString(1140410) & itr(StringTable.ReadString(787492)).ToString.Trim & StringTable.ReadString(1056540)
                    End If
                End If

                asoc += StringTable.ReadString(1140479)

                If itr(StringTable.ReadString(1124328)).ToString.Trim <> "" Then
                    t = CType(itr(StringTable.ReadString(1124328)), Date)
                    asoc += StringTable.ReadString(1140538)
                    asoc += StringTable.ReadString(1140750) & t.ToString(StringTable.ReadString(1057101)) & StringTable.ReadString(1056540)
                End If

                If itr(StringTable.ReadString(1124452)).ToString.Trim <> StringTable.ReadString(13384) Then

                    asoc += StringTable.ReadString(1140811)
                    If itr(StringTable.ReadString(1124343)).ToString.Trim <> "" Then
                        t = CType(itr(StringTable.ReadString(1124343)), Date)
                        asoc += StringTable.ReadString(1140538)
                        asoc += StringTable.ReadString(1140884) & t.ToString(StringTable.ReadString(1057101)) & StringTable.ReadString(1056540)
                    End If
                    asoc += StringTable.ReadString(1140959)
                    If itr(StringTable.ReadString(1124360)).ToString.Trim <> "" Then
                        dAmount = Val(itr(StringTable.ReadString(1124360)).ToString.Replace(",", "")) * 100
                        asoc += StringTable.ReadString(1141020) & dAmount.ToString & StringTable.ReadString(1056540)
                    End If
                    asoc += StringTable.ReadString(1141083)
                    If itr(StringTable.ReadString(1124375)).ToString.Trim <> "" Then
                        dAmount = Val(itr(StringTable.ReadString(1124375)).ToString.Replace(",", ""))
                        asoc += StringTable.ReadString(1141148) & dAmount.ToString & StringTable.ReadString(1056540)
                    End If

                    asoc += StringTable.ReadString(1141215)
                    If itr(StringTable.ReadString(1124411)).ToString.Trim <> "" Then
                        dAmount = Val(itr(StringTable.ReadString(1124411)).ToString.Replace(",", ""))
                        asoc += StringTable.ReadString(1141288) & dAmount.ToString & StringTable.ReadString(1056540)
                    End If
                    asoc += StringTable.ReadString(1141363)
                    If itr(StringTable.ReadString(1124394)).ToString.Trim <> "" Then
                        dAmount = Val(itr(StringTable.ReadString(1124394)).ToString.Replace(",", "")) * 100
                        asoc += StringTable.ReadString(1141434) & dAmount.ToString & StringTable.ReadString(1056540)
                    End If
                End If

                asoc += StringTable.ReadString(1141507)
                If itr(StringTable.ReadString(1124426)).ToString.Trim <> "" Then
                    asoc += StringTable.ReadString(1141606) & itr(StringTable.ReadString(1124426)).ToString.Trim & StringTable.ReadString(852650)
                End If
                asoc += StringTable.ReadString(1141701)
                If itr(StringTable.ReadString(1124439)).ToString.Trim <> "" Then
                    asoc += StringTable.ReadString(1141796) & itr(StringTable.ReadString(1124439)).ToString.Trim & StringTable.ReadString(852650)
                End If
                asoc += StringTable.ReadString(1141887)
                asoc += StringTable.ReadString(1141950)
                asoc += StringTable.ReadString(1139611)
                asoc += StringTable.ReadString(1139678)
            Next

            If DictionaryAddIn.ShowErrorMessages Then
                Call DictionaryAddIn.ShowMessage(asoc, DictionaryAddIn.AppTitle & StringTable.ReadString(1142017), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Else
                Call LookupHandlers.ShowTextInExternalTool(asoc)
            End If

        Catch ex As Exception
            DictionaryAddIn.IsExecutingSql = False
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(1142030) & DictionaryAddIn.AppTitle & StringTable.ReadString(1142065) & ex.Message, _
                                             DictionaryAddIn.AppTitle, 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try

EndOfFile: End Sub
End Class
End Namespace
