Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App

    Partial Friend Class ClickHandlers

        Public Shared Sub PasteServiceTransfer(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim MySQL As String = ""
            Dim MyReport As String
            Dim MyReader As SqlDataReader
            Dim MyCmd As New SqlCommand
            Dim MyStatus As String
            Dim MyDT As New DataTable
            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                Dim MyResult As Boolean = DictionaryAddIn.ShowMessage("Integration database is not connected, Please Re-login into LorvilioServices and check database connection indicator light is green color before Importing Data.", "Integration DB Connection", 0, 0, 0, System.Drawing.Color.Red, "OK")
                Exit Sub
            End If

            If Not LookupHandlers.PasteClipboardIntoTable(MyDT) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1059094), "Import Fee Sheet", 0, 4, 16) = 6 Then ClipboardReporter.ShowClipboardReport()
                Exit Sub
            End If
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, "OK")
                Exit Sub
            ElseIf DictionaryAddIn.IsProcessing Then
                Dim MyResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, "OK")
                Exit Sub
            ElseIf CStr(DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString().Trim()) = "" Then
                Dim MyResult As Boolean = DictionaryAddIn.ShowMessage("Transfer from location cannot be blank.", StringTable.ReadString(1059533), 0, 0, "", Nothing, "OK")
                Exit Sub
            ElseIf CStr(DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString().Trim()) = "" Then
                DictionaryAddIn.ShowMessage("Transfer to location cannot be blank.", StringTable.ReadString(1059533), 0, 0, "", Nothing, "OK")
                Exit Sub
            End If
            Try

                MySQL = "Select * " &
                 "from Assembly_ORDH_TIE WITH (NOLOCK) " &
                 "where Entity='" & DictionaryAddIn.TransferEntryWindow.OrderDocumentId.Value.ToString.Trim.Replace("'", "''") & "'"
                MyCmd.Connection = DictionaryAddIn.Connection
                MyCmd.CommandType = CommandType.Text
                MyCmd.CommandText = MySQL
                MyCmd.CommandTimeout = 60
                MyReader = MyCmd.ExecuteReader

                MyReader.Read()
                If MyReader.HasRows = True Then
                    MyReader.Close()
                    Dim MyResult As Boolean = DictionaryAddIn.ShowMessage("Please create a new stock transfer ticket to import the data.", StringTable.ReadString(1059533), 0, 0, "", Nothing, "OK")
                    Exit Sub
                End If
                MyReader.Close()
                Dim ARCol(15) As String
                Dim ACol(15) As Integer
                Dim TyCol(15) As String
                ARCol(0) = "entiddocumentnumber"
                ARCol(1) = "stockcode"
                ARCol(2) = "Itemdesc"
                ARCol(3) = "Quantity"
                ARCol(4) = "stkunitcost"
                ARCol(5) = "location"
                ARCol(6) = "bin"
                ARCol(7) = "issuedoc"
                ARCol(8) = "Transfer2location"
                ARCol(9) = "Transfer2bin"
                ARCol(10) = "markasreceived"
                ARCol(11) = "docdate"
                ARCol(12) = "serialnum"
                ARCol(13) = "valid"
                ARCol(14) = "lot_number"
                ARCol(15) = "expiration_date"

                TyCol(0) = "string"
                TyCol(1) = "string"
                TyCol(2) = "string"
                TyCol(3) = "numeric"
                TyCol(4) = "numeric"
                TyCol(5) = "numeric"
                TyCol(6) = "string"
                TyCol(7) = "string"
                TyCol(8) = "string"
                TyCol(9) = "string"
                TyCol(10) = "string"
                TyCol(11) = "string"
                TyCol(12) = "string"
                TyCol(13) = "numeric"
                TyCol(14) = "string"
                TyCol(15) = "string"

                ACol(0) = 31
                ACol(1) = 15
                ACol(2) = 9
                ACol(3) = 9
                ACol(4) = 9
                ACol(5) = 9
                ACol(6) = 15
                ACol(7) = 11
                ACol(8) = 11
                ACol(9) = 11
                ACol(10) = 15
                ACol(11) = 15
                ACol(12) = 21
                ACol(13) = 1
                ACol(14) = 75
                ACol(15) = 75

                For i As Integer = 0 To MyDT.Columns.Count - 1

                    Dim headerToken As String = CStr(LookupHandlers.ExtractAlphanumericToken(MyDT.Rows(0)(i).ToString))
                    If StringTable.ReadString(1060179).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "entiddocumentnumber"
                    ElseIf StringTable.ReadString(1060248).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "stockcode"
                    ElseIf StringTable.ReadString(1060317).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "Itemdesc"
                    ElseIf StringTable.ReadString(1060366).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "Quantity"
                    ElseIf StringTable.ReadString(1060483).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "location"
                    ElseIf StringTable.ReadString(1060574).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "stkunitcost"
                    ElseIf StringTable.ReadString(1060667).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "bin"
                    ElseIf StringTable.ReadString(1060760).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "issuedoc"
                    ElseIf StringTable.ReadString(1060833).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "Transfer2location"
                    ElseIf StringTable.ReadString(1060900).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "Transfer2bin"
                    ElseIf StringTable.ReadString(1060961).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "markasreceived"
                    ElseIf StringTable.ReadString(1060980).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "docdate"
                    ElseIf StringTable.ReadString(1060995).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "valid"
                    ElseIf StringTable.ReadString(1061084).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "lot_number"
                    ElseIf StringTable.ReadString(1061226).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "expiration_date"
                    ElseIf StringTable.ReadString(1061364).Contains(headerToken) And headerToken.Length > 2 Then
                        MyDT.Columns(i).ColumnName = "serialnum"
                    End If
                Next

                Dim fromid As String
                Dim IntransitId As String
                Dim toLocationCode As String
                fromid = DictionaryAddIn.TransferEntryWindow.TransferFromLocation.Value.ToString().Trim()
                IntransitId = DictionaryAddIn.TransferEntryWindow.IntransitLocation.Value.ToString().Trim()
                toLocationCode = DictionaryAddIn.TransferEntryWindow.LocationCode.Value.ToString().Trim()

                If MyDT.Columns.IndexOf("entiddocumentnumber") = -1 Or MyDT.Columns.IndexOf("Quantity") = -1 Or (MyDT.Columns.IndexOf("issuedoc") = -1 And fromid.ToString.Trim = "") _
                 Or (MyDT.Columns.IndexOf("Transfer2bin") = -1 And toLocationCode.ToString.Trim = "") Or (MyDT.Columns.IndexOf("Quantity") = -1 And toLocationCode.ToString.Trim = "") Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1061463), StringTable.ReadString(1061663), 0, 16, "", Nothing, "OK")
                    Exit Sub
                End If

                If DictionaryAddIn.CheckSchemaInstalled() And (MyDT.Columns.IndexOf("markasreceived") = -1 Or MyDT.Columns.IndexOf("docdate") = -1) Then
                    Dim MyResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1061708), StringTable.ReadString(1061663), 0, 16, "", Nothing, "OK")
                    Exit Sub
                End If

                For i As Integer = 0 To ARCol.Length - 1
                    If MyDT.Columns.IndexOf(ARCol(i)) = -1 Then
                        Dim MyDC As DataColumn = MyDT.Columns.Add(ARCol(i))
                    End If
                Next
                Dim cellValue As String
                MyCmd.Connection = DictionaryAddIn.Connection
                MyCmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                MyCmd.CommandType = CommandType.Text

                MyDT.Rows(0).Delete()

                For rowIndex As Integer = 0 To MyDT.Rows.Count - 1
                    For i As Integer = 0 To ARCol.Length - 1

                        cellValue = MyDT.Rows(rowIndex)(ARCol(i)).ToString.Trim
                        If ARCol(i) = "issuedoc" And (StrComp(cellValue.Trim, "") = 0) Then MyDT.Rows(rowIndex)(ARCol(i)) = fromid.Trim
                        If ARCol(i) = "Transfer2location" And (StrComp(cellValue.Trim, "") = 0) Then MyDT.Rows(rowIndex)(ARCol(i)) = IntransitId.Trim
                        If ARCol(i) = "Transfer2bin" And (StrComp(cellValue.Trim, "") = 0) Then MyDT.Rows(rowIndex)(ARCol(i)) = toLocationCode.Trim
                        If ARCol(i) = "Itemdesc" And (StrComp(cellValue.Trim, "") = 0) Then MyDT.Rows(rowIndex)(ARCol(i)) = ""
                        If ARCol(i) = "Quantity" And Not IsNumeric(cellValue) Then MyDT.Rows(rowIndex)(ARCol(i)) = StringTable.ReadString(13378)
                    Next
                Next

                MySQL = StringTable.ReadString(1061910)
                MySQL &= StringTable.ReadString(1062076)
                MySQL &= StringTable.ReadString(1062264)
                MySQL &= StringTable.ReadString(1063538)

                For rowIndex As Integer = 0 To MyDT.Rows.Count - 1
                    MySQL &= StringTable.ReadString(1063573)

                    For i As Integer = 0 To ARCol.Length - 1
                        MySQL &= ARCol(i).ToString.Trim & StringTable.ReadString(798982)
                    Next
                    MySQL = Mid(MySQL, 1, Len(MySQL) - 2) & StringTable.ReadString(892211)
                    For i As Integer = 0 To ARCol.Length - 1
                        If TyCol(i) = "numeric" Then
                            cellValue = CStr(LookupHandlers.FormatAmount2(MyDT.Rows(rowIndex)(ARCol(i)).ToString.Trim, StringTable.ReadString(841564), 2))
                        ElseIf TyCol(i) = StringTable.ReadString(107705) Then
                            cellValue = If(MyDT.Rows(rowIndex)(ARCol(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(MyDT.Rows(rowIndex)(ARCol(i)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                        ElseIf TyCol(i) = "string" Then
                            cellValue = If(MyDT.Rows(rowIndex)(ARCol(i)).ToString.Trim = "", StringTable.ReadString(841564), LookupHandlers.FormatQuotedSegment(MyDT.Rows(rowIndex)(ARCol(i)).ToString.Trim, ACol(i), ""))
                        Else
                            cellValue = If(MyDT.Rows(rowIndex)(ARCol(i)).ToString.Trim = "", StringTable.ReadString(841564), LookupHandlers.ExtractLeadingSegment(MyDT.Rows(rowIndex)(ARCol(i)).ToString.Trim, ACol(i), ""))
                        End If

                        If ARCol(i) = "issuedoc" And (cellValue.ToString.Trim = "" Or cellValue.ToString.Trim = StringTable.ReadString(841564)) Then MyDT.Rows(rowIndex)(ARCol(i)) = fromid.Trim
                        If ARCol(i) = "Transfer2location" And (cellValue.ToString.Trim = "" Or cellValue.ToString.Trim = StringTable.ReadString(841564)) Then MyDT.Rows(rowIndex)(ARCol(i)) = IntransitId.Trim
                        If ARCol(i) = "Transfer2bin" And (cellValue.ToString.Trim = "" Or cellValue.ToString.Trim = StringTable.ReadString(841564)) Then MyDT.Rows(rowIndex)(ARCol(i)) = toLocationCode.Trim
                        If ARCol(i) = "Itemdesc" And (cellValue.ToString.Trim = "" Or cellValue.ToString.Trim = StringTable.ReadString(841564)) Then MyDT.Rows(rowIndex)(ARCol(i)) = ""
                        If ARCol(i) = "Quantity" And Not IsNumeric(cellValue) Then MyDT.Rows(rowIndex)(ARCol(i)) = StringTable.ReadString(13378)

                        If cellValue = StringTable.ReadString(841564) Then
                            MySQL &= cellValue & StringTable.ReadString(798982)
                        ElseIf TyCol(i) = "numeric" Then
                            MySQL &= cellValue & StringTable.ReadString(798982)
                        ElseIf TyCol(i) = StringTable.ReadString(107705) Then
                            MySQL &= cellValue & StringTable.ReadString(798982)
                        ElseIf TyCol(i) = "string" Then
                            MySQL &= cellValue & StringTable.ReadString(798982)
                        Else
                            MySQL &= StringTable.ReadString(18808) & cellValue & StringTable.ReadString(827095)
                        End If
                    Next
                    MySQL = Mid(MySQL, 1, Len(MySQL) - 2) & StringTable.ReadString(794957)
                Next
                MySQL &= StringTable.ReadString(1063644)
                MySQL &= StringTable.ReadString(1063663)
                MySQL &= StringTable.ReadString(1063690)
                MySQL &= StringTable.ReadString(1063924)
                MySQL &= StringTable.ReadString(96495)
                MySQL &= StringTable.ReadString(1063947).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                MySQL &= StringTable.ReadString(1083509)
                MySQL &= StringTable.ReadString(910160)

                MyCmd.Connection = DictionaryAddIn.Connection
                MyCmd.CommandType = CommandType.Text
                MyCmd.CommandText = MySQL

                Dim Para As System.Data.SqlClient.SqlParameter
                Para = MyCmd.Parameters.Add(StringTable.ReadString(1083695), SqlDbType.VarChar, 11)
                MyCmd.Parameters(StringTable.ReadString(1083695)).Direction = ParameterDirection.Input
                MyCmd.Parameters(StringTable.ReadString(1083695)).Value = fromid

                Para = MyCmd.Parameters.Add(StringTable.ReadString(1083734), SqlDbType.VarChar, 11)
                MyCmd.Parameters(StringTable.ReadString(1083734)).Direction = ParameterDirection.Input
                MyCmd.Parameters(StringTable.ReadString(1083734)).Value = toLocationCode

                MyCmd.Parameters.Add("@Status", SqlDbType.VarChar, 4000)
                MyCmd.Parameters("@Status").Direction = ParameterDirection.Output

                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(1083769), StringTable.ReadString(1083788), "", "")
                DictionaryAddIn.BypassTriggers = True
                Try
                    Dim loadedRows As Integer = MyCmd.ExecuteNonQuery
                Finally
                    DictionaryAddIn.BypassTriggers = False
                End Try

                MyStatus = MyCmd.Parameters("@Status").Value.ToString.Trim
                If StrComp(MyStatus, "") <> 0 Then
                    Dim MyResult As Boolean = DictionaryAddIn.ShowMessage(MyStatus, "Error Message", 0, 0, "", System.Drawing.Color.Red, "OK")
                    Exit Sub
                End If

                MyReport = ""
                MyReport &= StringTable.ReadString(1083904)
                MyReport &= StringTable.ReadString(1084098)
                MyReport &= StringTable.ReadString(1084300)
                MyReport &= StringTable.ReadString(1084403)
                MyReport &= StringTable.ReadString(1084098)
                Dim MyLineNo As Integer = 1
                Dim MyTrackType As Integer
                For Each MyRow As Object In MyDT.Rows
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1084541)
                    If MyRow("entiddocumentnumber").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1084695) & MyRow("entiddocumentnumber").ToString.Trim & StringTable.ReadString(1056540)
                    End If
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1084820)
                    If MyRow("stockcode").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1084943) & MyRow("stockcode").ToString.Trim & StringTable.ReadString(1056540)
                    End If
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1085068)
                    If MyRow("Itemdesc").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1085181) & MyRow("Itemdesc").ToString.Trim & StringTable.ReadString(1056540)
                    End If
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1085296)
                    If MyRow("Quantity").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1085432) & MyRow("Quantity").ToString.Trim & StringTable.ReadString(1056540)
                    End If
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1085570)
                    If MyRow("stkunitcost").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1085697) & MyRow("stkunitcost").ToString.Trim & StringTable.ReadString(1056540)
                    End If
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1085827)
                    If MyRow("bin").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1085969) & MyRow("bin").ToString.Trim & StringTable.ReadString(1056540)
                    End If
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1086113)
                    If MyRow("issuedoc").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1086259) & MyRow("issuedoc").ToString.Trim & StringTable.ReadString(1056540)
                    End If
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1086407)
                    If MyRow("Transfer2location").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1086545) & MyRow("Transfer2location").ToString.Trim & StringTable.ReadString(1056540)
                    End If
                    MyReport &= StringTable.ReadString(1084510) & MyLineNo.ToString & StringTable.ReadString(1086685)
                    If MyRow("Transfer2bin").ToString.Trim <> "" Then
                        MyReport &= StringTable.ReadString(1084664) & MyLineNo.ToString & StringTable.ReadString(1086827) & MyRow("Transfer2bin").ToString.Trim & StringTable.ReadString(1056540)
                    End If

                    If DictionaryAddIn.CheckSchemaInstalled() Then
                        MySQL = StringTable.ReadString(1086971) & RTrim(CStr(MyRow("entiddocumentnumber"))).Replace("'", "''") & "'"
                        MyCmd.Connection = DictionaryAddIn.Connection
                        MyCmd.CommandType = CommandType.Text
                        MyCmd.CommandText = MySQL
                        MyReader = MyCmd.ExecuteReader
                        If MyReader.Read() Then
                            MyTrackType = CInt(MyReader(0))
                        Else
                            MyTrackType = 0
                        End If
                        MyReader.Close()

                        If MyTrackType = 1 Then
                            MyReport &= StringTable.ReadString(1087066)
                            MyReport &= StringTable.ReadString(1087264)
                            MyReport &= StringTable.ReadString(1087335)
                            MyReport &= StringTable.ReadString(1087410)
                            MyReport &= StringTable.ReadString(1087620)
                            MyReport &= StringTable.ReadString(1087834)
                            MyReport &= StringTable.ReadString(1087913)
                            MyReport &= StringTable.ReadString(1087996) & MyRow("markasreceived").ToString.Trim & StringTable.ReadString(1056540)
                            MyReport &= StringTable.ReadString(1088063)
                            MyReport &= StringTable.ReadString(1088124) & MyRow("docdate").ToString.Trim & StringTable.ReadString(1056540)
                            MyReport &= StringTable.ReadString(1088187)
                            MyReport &= StringTable.ReadString(1088252) & MyRow("Quantity").ToString.Trim & StringTable.ReadString(1056540)
                            MyReport &= StringTable.ReadString(1088319)
                            MyReport &= StringTable.ReadString(1088386)
                            MyReport &= StringTable.ReadString(1088457)
                            MyReport &= StringTable.ReadString(1088520)
                            MyReport &= StringTable.ReadString(1088587)
                            MyReport &= StringTable.ReadString(1088587)
                        End If
                        If MyTrackType = 2 Then
                            MyReport &= StringTable.ReadString(1087066)
                            MyReport &= StringTable.ReadString(1088785)
                            MyReport &= StringTable.ReadString(1088943)
                            MyReport &= StringTable.ReadString(1089018)
                            MyReport &= StringTable.ReadString(1089097)
                            MyReport &= StringTable.ReadString(1087834)
                            MyReport &= StringTable.ReadString(1087913)
                            MyReport &= StringTable.ReadString(1089293)
                            MyReport &= StringTable.ReadString(1089368) & MyRow("serialnum").ToString.Trim & StringTable.ReadString(1056540)
                            MyReport &= StringTable.ReadString(1089445)
                            MyReport &= StringTable.ReadString(1089498) & MyRow("docdate").ToString.Trim & StringTable.ReadString(1056540)
                            MyReport &= StringTable.ReadString(1089553)
                            MyReport &= StringTable.ReadString(1089687)
                            MyReport &= StringTable.ReadString(1089762)
                            MyReport &= StringTable.ReadString(1058249)
                            MyReport &= StringTable.ReadString(1058308)
                            MyReport &= StringTable.ReadString(1083904)
                            MyReport &= StringTable.ReadString(1088587)
                        End If
                        If MyTrackType = 3 Then
                            MyReport &= StringTable.ReadString(1087066)
                            MyReport &= StringTable.ReadString(1088943)
                            MyReport &= StringTable.ReadString(1089018)
                            MyReport &= StringTable.ReadString(1089841)
                            MyReport &= StringTable.ReadString(1090051)
                            MyReport &= StringTable.ReadString(1090126)
                            MyReport &= StringTable.ReadString(1090205)
                            MyReport &= StringTable.ReadString(1090343)
                            MyReport &= StringTable.ReadString(1089841)
                            MyReport &= StringTable.ReadString(1090388)
                            MyReport &= StringTable.ReadString(1090449) & MyRow("serialnum").ToString.Trim & StringTable.ReadString(1056540)
                            MyReport &= StringTable.ReadString(1090512)
                            MyReport &= StringTable.ReadString(1088187)
                            MyReport &= StringTable.ReadString(1090512)
                            MyReport &= StringTable.ReadString(1088187)
                            MyReport &= StringTable.ReadString(1089445)
                            MyReport &= StringTable.ReadString(1089498) & MyRow("docdate").ToString.Trim & StringTable.ReadString(1056540)
                            MyReport &= StringTable.ReadString(1090569)
                            MyReport &= StringTable.ReadString(1088319)
                            MyReport &= StringTable.ReadString(1088386)
                            MyReport &= StringTable.ReadString(1088457)
                            MyReport &= StringTable.ReadString(1088520)
                            MyReport &= StringTable.ReadString(1083904)
                            MyReport &= StringTable.ReadString(1088587)
                            MyReport &= StringTable.ReadString(1088587)
                        End If
                    End If
                    MyReport &= StringTable.ReadString(1090699)
                    If MyLineNo Mod 4 = 0 Then
                        MyReport &= StringTable.ReadString(1090820)
                    End If
                    MyLineNo += 1
                Next
                MyReport &= StringTable.ReadString(1083904)
                If DictionaryAddIn.ShowErrorMessages Then
                    Dim MyResult As Boolean = DictionaryAddIn.ShowMessage(MyReport, StringTable.ReadString(1090941), 0, 0, "", Nothing, "OK")
                Else
                    LookupHandlers.ShowTextInExternalTool(MyReport)
                End If
                System.Windows.Forms.Clipboard.Clear()

            Catch ex As Exception
                Dim MyResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1090990) & ex.Message, StringTable.ReadString(1091069), 0, 0, "", System.Drawing.Color.Red, "OK")
            End Try

        End Sub

    End Class

End Namespace
