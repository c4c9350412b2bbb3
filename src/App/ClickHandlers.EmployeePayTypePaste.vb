Imports System
Imports System.Data
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Win32

Imports System.Drawing.Bitmap
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports System.Windows.Forms.Design
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.VisualStyles
Imports System.Data.SqlClient
Namespace App
Partial Class ClickHandlers


    Public Shared Sub PasteEmployeePayTypes(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim myCmd As New SqlCommand

        Dim rowNumber As Integer

        Dim sql2 As String

        Dim textqry As String

        Dim dt1 As New DataTable

        Dim j As Integer

        Dim q As String, qa As String

        Dim messageShown As Boolean

        DictionaryAddIn.Importing = False

        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
        ElseIf Not LookupHandlers.PasteClipboardIntoTable(dt1) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1643912), StringTable.ReadString(1644168), 0, 4, 16) = 6 Then
                ClipboardReporter.CopySystemInfo()
            End If
        ElseIf DictionaryAddIn.HasErrors = True Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        ElseIf DictionaryAddIn.IsProcessing = True Then
            messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Else

            DictionaryAddIn.EnsureConnected(False)

            If DictionaryAddIn.EmployeePayTypeMntWindow.IsChanged = True Then
                messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(1644235), StringTable.ReadString(1644314), 0, 16, "", Nothing, StringTable.ReadString(12546))
            Else

                Try
                    Dim txtfld As String

                    Dim resultMessage As String

                    Dim arrayfieds(45) As String

                    Dim arraydatatypes(45) As String

                    Dim arraysizes(45) As Integer

                    arrayfieds(0) = StringTable.ReadString(787209)

                    arrayfieds(1) = StringTable.ReadString(1644361)

                    arrayfieds(2) = StringTable.ReadString(1142074)

                    arrayfieds(3) = StringTable.ReadString(1644378)

                    arrayfieds(4) = StringTable.ReadString(1644395)

                    arrayfieds(5) = StringTable.ReadString(1644412)

                    arrayfieds(6) = StringTable.ReadString(1644427)

                    arrayfieds(7) = StringTable.ReadString(1644444)

                    arrayfieds(8) = StringTable.ReadString(1600003)

                    arrayfieds(9) = StringTable.ReadString(1600020)

                    arrayfieds(10) = StringTable.ReadString(1600037)

                    arrayfieds(11) = StringTable.ReadString(1600054)

                    arrayfieds(12) = StringTable.ReadString(1600071)

                    arrayfieds(13) = StringTable.ReadString(1600088)

                    arrayfieds(14) = StringTable.ReadString(1600105)

                    arrayfieds(15) = StringTable.ReadString(1446775)

                    arrayfieds(16) = StringTable.ReadString(1600122)

                    arrayfieds(17) = StringTable.ReadString(1600139)

                    arrayfieds(18) = StringTable.ReadString(1644461)

                    arrayfieds(19) = StringTable.ReadString(1644478)

                    arrayfieds(20) = StringTable.ReadString(1644495)

                    arrayfieds(21) = StringTable.ReadString(1644510)

                    arrayfieds(22) = StringTable.ReadString(1644527)

                    arrayfieds(23) = StringTable.ReadString(1644544)

                    arrayfieds(24) = StringTable.ReadString(1446792)

                    arrayfieds(25) = StringTable.ReadString(1548534)

                    arrayfieds(26) = StringTable.ReadString(1548551)

                    arrayfieds(27) = StringTable.ReadString(1548568)

                    arrayfieds(28) = StringTable.ReadString(1548587)

                    arrayfieds(29) = StringTable.ReadString(1548606)

                    arrayfieds(30) = StringTable.ReadString(1548625)

                    arrayfieds(31) = StringTable.ReadString(1548644)

                    arrayfieds(32) = StringTable.ReadString(1548663)

                    arrayfieds(33) = StringTable.ReadString(1644561)

                    arrayfieds(34) = StringTable.ReadString(1548682)

                    arrayfieds(35) = StringTable.ReadString(1447568)

                    arrayfieds(36) = StringTable.ReadString(1644578)

                    arrayfieds(37) = StringTable.ReadString(1644595)

                    arrayfieds(38) = StringTable.ReadString(1644612)

                    arrayfieds(39) = StringTable.ReadString(1093407)

                    arrayfieds(40) = StringTable.ReadString(916354)

                    arrayfieds(41) = StringTable.ReadString(888720)

                    arrayfieds(42) = StringTable.ReadString(888739)

                    arrayfieds(43) = StringTable.ReadString(888758)

                    arrayfieds(44) = StringTable.ReadString(888777)

                    arrayfieds(45) = StringTable.ReadString(888796)

                    arraydatatypes(0) = StringTable.ReadString(95057)

                    arraydatatypes(1) = StringTable.ReadString(95057)

                    arraydatatypes(2) = StringTable.ReadString(107892)

                    arraydatatypes(3) = StringTable.ReadString(95057)

                    arraydatatypes(4) = StringTable.ReadString(107892)

                    arraydatatypes(5) = StringTable.ReadString(95057)

                    arraydatatypes(6) = StringTable.ReadString(107892)

                    arraydatatypes(7) = StringTable.ReadString(107892)

                    arraydatatypes(8) = StringTable.ReadString(107892)

                    arraydatatypes(9) = StringTable.ReadString(107892)

                    arraydatatypes(10) = StringTable.ReadString(107892)

                    arraydatatypes(11) = StringTable.ReadString(107892)

                    arraydatatypes(12) = StringTable.ReadString(107892)

                    arraydatatypes(13) = StringTable.ReadString(107892)

                    arraydatatypes(14) = StringTable.ReadString(107892)

                    arraydatatypes(15) = StringTable.ReadString(95057)

                    arraydatatypes(16) = StringTable.ReadString(107892)

                    arraydatatypes(17) = StringTable.ReadString(107892)

                    arraydatatypes(18) = StringTable.ReadString(107892)

                    arraydatatypes(19) = StringTable.ReadString(107892)

                    arraydatatypes(20) = StringTable.ReadString(107892)

                    arraydatatypes(21) = StringTable.ReadString(107892)

                    arraydatatypes(22) = StringTable.ReadString(107892)

                    arraydatatypes(23) = StringTable.ReadString(107892)

                    arraydatatypes(24) = StringTable.ReadString(95057)

                    arraydatatypes(25) = StringTable.ReadString(107892)

                    arraydatatypes(26) = StringTable.ReadString(95057)

                    arraydatatypes(27) = StringTable.ReadString(107892)

                    arraydatatypes(28) = StringTable.ReadString(95057)

                    arraydatatypes(29) = StringTable.ReadString(107892)

                    arraydatatypes(30) = StringTable.ReadString(95057)

                    arraydatatypes(31) = StringTable.ReadString(107892)

                    arraydatatypes(32) = StringTable.ReadString(95057)

                    arraydatatypes(33) = StringTable.ReadString(107892)

                    arraydatatypes(34) = StringTable.ReadString(107892)

                    arraydatatypes(35) = StringTable.ReadString(107892)

                    arraydatatypes(36) = StringTable.ReadString(95057)

                    arraydatatypes(37) = StringTable.ReadString(107892)

                    arraydatatypes(38) = StringTable.ReadString(107892)

                    arraydatatypes(39) = StringTable.ReadString(107892)

                    arraydatatypes(40) = StringTable.ReadString(107892)

                    arraydatatypes(41) = StringTable.ReadString(95057)

                    arraydatatypes(42) = StringTable.ReadString(95057)

                    arraydatatypes(43) = StringTable.ReadString(95057)

                    arraydatatypes(44) = StringTable.ReadString(95057)

                    arraydatatypes(45) = StringTable.ReadString(95057)

                    arraysizes(0) = 15

                    arraysizes(1) = 6

                    arraysizes(2) = 1

                    arraysizes(3) = 6

                    arraysizes(4) = 21

                    arraysizes(5) = 25

                    arraysizes(6) = 2

                    arraysizes(7) = 1

                    arraysizes(8) = 1

                    arraysizes(9) = 1

                    arraysizes(10) = 1

                    arraysizes(11) = 1

                    arraysizes(12) = 1

                    arraysizes(13) = 1

                    arraysizes(14) = 1

                    arraysizes(15) = 2

                    arraysizes(16) = 21

                    arraysizes(17) = 21

                    arraysizes(18) = 2

                    arraysizes(19) = 21

                    arraysizes(20) = 2

                    arraysizes(21) = 21

                    arraysizes(22) = 1

                    arraysizes(23) = 1

                    arraysizes(24) = 6

                    arraysizes(25) = 2

                    arraysizes(26) = 6

                    arraysizes(27) = 2

                    arraysizes(28) = 6

                    arraysizes(29) = 2

                    arraysizes(30) = 6

                    arraysizes(31) = 2

                    arraysizes(32) = 6

                    arraysizes(33) = 21

                    arraysizes(34) = 1

                    arraysizes(35) = 1

                    arraysizes(36) = 6

                    arraysizes(37) = 21

                    arraysizes(38) = 2

                    arraysizes(39) = 1

                    arraysizes(40) = 2

                    arraysizes(41) = 50

                    arraysizes(42) = 50

                    arraysizes(43) = 50

                    arraysizes(44) = 8000

                    arraysizes(45) = 8000

                    For j = 0 To dt1.Columns.Count - 1

                        txtfld = LookupHandlers.ExtractAlphanumericToken(dt1.Rows(0).Item(j).ToString)

                        If StringTable.ReadString(1548924).Contains(txtfld) = True And txtfld.Length > 2 Then

                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(787209)
                        ElseIf StringTable.ReadString(1644651).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644361)
                        ElseIf StringTable.ReadString(1549008).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1142074)
                        ElseIf StringTable.ReadString(1644688).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644378)
                        ElseIf StringTable.ReadString(1644739).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644395)
                        ElseIf StringTable.ReadString(1644788).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644412)
                        ElseIf StringTable.ReadString(1644823).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644427)
                        ElseIf StringTable.ReadString(1644872).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644444)
                        ElseIf StringTable.ReadString(1601066).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600003)
                        ElseIf StringTable.ReadString(1644921).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600020)
                        ElseIf StringTable.ReadString(1644990).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600037)
                        ElseIf StringTable.ReadString(1601281).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600054)
                        ElseIf StringTable.ReadString(1601338).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600071)
                        ElseIf StringTable.ReadString(1601395).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600088)
                        ElseIf StringTable.ReadString(1601450).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600105)
                        ElseIf StringTable.ReadString(1645047).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1446775)
                        ElseIf StringTable.ReadString(1645088).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600122)
                        ElseIf StringTable.ReadString(1645139).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1600139)
                        ElseIf StringTable.ReadString(1645186).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644461)
                        ElseIf StringTable.ReadString(1645227).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644478)
                        ElseIf StringTable.ReadString(1645288).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644495)

                        ElseIf StringTable.ReadString(1645323).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644510)
                        ElseIf StringTable.ReadString(1645366).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644527)
                        ElseIf StringTable.ReadString(1645433).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644544)
                        ElseIf StringTable.ReadString(1645492).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1446792)
                        ElseIf StringTable.ReadString(1551505).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548534)
                        ElseIf StringTable.ReadString(1551550).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548551)
                        ElseIf StringTable.ReadString(1551593).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548568)
                        ElseIf StringTable.ReadString(1551642).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548587)
                        ElseIf StringTable.ReadString(1551689).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548606)
                        ElseIf StringTable.ReadString(1551738).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548625)
                        ElseIf StringTable.ReadString(1551785).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548644)
                        ElseIf StringTable.ReadString(1551834).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548663)
                        ElseIf StringTable.ReadString(1645563).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644561)
                        ElseIf StringTable.ReadString(1645616).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1548682)
                        ElseIf StringTable.ReadString(1645673).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1447568)
                        ElseIf StringTable.ReadString(1645774).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644578)
                        ElseIf StringTable.ReadString(1645815).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644595)
                        ElseIf StringTable.ReadString(1645856).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1644612)
                        ElseIf StringTable.ReadString(1603404).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(1093407)
                        ElseIf StringTable.ReadString(1552658).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(916354)

                        ElseIf StringTable.ReadString(889603).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(888720)
                        ElseIf StringTable.ReadString(889694).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(888739)
                        ElseIf StringTable.ReadString(889785).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(888758)
                        ElseIf StringTable.ReadString(889876).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(888777)
                        ElseIf StringTable.ReadString(889967).Contains(txtfld) = True And txtfld.Length > 2 Then
                            dt1.Columns.Item(j).ColumnName = StringTable.ReadString(888796)

                        End If

                    Next

                    If dt1.Columns.IndexOf(StringTable.ReadString(787209)) = -1 Or dt1.Columns.IndexOf(StringTable.ReadString(1644361)) = -1 Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(1645949), StringTable.ReadString(1646141), 0, 16, "", Color.Empty, StringTable.ReadString(12546))
                        Exit Sub
                    End If

                    For j = 0 To arrayfieds.Length - 1

                        If dt1.Columns.IndexOf(arrayfieds(j)) = -1 Then

                            dt1.Columns.Add(arrayfieds(j))

                        End If

                    Next

                    sql2 = StringTable.ReadString(890561)


                    sql2 &= StringTable.ReadString(1646194)

                    sql2 &= StringTable.ReadString(1646394)
                    textqry = StringTable.ReadString(1648772)
                    For j = 0 To arrayfieds.Length - 1
                        textqry &= arrayfieds(j).ToString.Trim & StringTable.ReadString(798982)

                    Next

                    textqry = Mid(textqry, 1, Len(textqry) - 2) & StringTable.ReadString(892211)
                    For rowNumber = 1 To dt1.Rows.Count - 1

                        sql2 &= textqry

                        For j = 0 To arrayfieds.Length - 1

                            q = dt1.Rows(rowNumber).Item(arrayfieds(j)).ToString.Trim

                            If arrayfieds(j) = StringTable.ReadString(1142074) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(1142074) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(782546) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(1053814) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(1160277) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1644444) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1644444) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1600003) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1600020) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1600037) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1600054) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1600071) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1600088) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1600105) Then
                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1644427) Then
                                qa = q.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                                If qa = StringTable.ReadString(1556773) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(1556786) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(95051) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(1556791) Then
                                    q = StringTable.ReadString(13384)
                                ElseIf qa = StringTable.ReadString(1556808) Then
                                    q = StringTable.ReadString(13384)
                                ElseIf qa = StringTable.ReadString(1556817) Then
                                    q = StringTable.ReadString(13384)
                                ElseIf qa = StringTable.ReadString(13384) Then
                                    q = StringTable.ReadString(13384)
                                ElseIf qa = StringTable.ReadString(1556822) Then
                                    q = StringTable.ReadString(13387)
                                ElseIf qa = StringTable.ReadString(1556845) Then
                                    q = StringTable.ReadString(13387)
                                ElseIf qa = StringTable.ReadString(95048) Then
                                    q = StringTable.ReadString(13387)
                                ElseIf qa = StringTable.ReadString(13387) Then
                                    q = StringTable.ReadString(13387)
                                ElseIf qa = StringTable.ReadString(1556854) Then
                                    q = StringTable.ReadString(13390)
                                ElseIf qa = StringTable.ReadString(1556869) Then
                                    q = StringTable.ReadString(13390)
                                ElseIf qa = StringTable.ReadString(13390) Then
                                    q = StringTable.ReadString(13390)
                                ElseIf qa = StringTable.ReadString(1556876) Then
                                    q = StringTable.ReadString(13393)
                                ElseIf qa = StringTable.ReadString(1556895) Then
                                    q = StringTable.ReadString(13393)
                                ElseIf qa = StringTable.ReadString(1556902) Then
                                    q = StringTable.ReadString(13393)
                                ElseIf qa = StringTable.ReadString(13393) Then
                                    q = StringTable.ReadString(13393)
                                ElseIf qa = StringTable.ReadString(1556905) Then
                                    q = StringTable.ReadString(842347)
                                ElseIf qa = StringTable.ReadString(1556928) Then
                                    q = StringTable.ReadString(842347)
                                ElseIf qa = StringTable.ReadString(108231) Then
                                    q = StringTable.ReadString(842347)
                                ElseIf qa = StringTable.ReadString(842347) Then
                                    q = StringTable.ReadString(842347)
                                ElseIf qa = StringTable.ReadString(1556939) Then
                                    q = StringTable.ReadString(1100630)
                                ElseIf qa = StringTable.ReadString(1160277) Then
                                    q = StringTable.ReadString(1100630)
                                ElseIf qa = StringTable.ReadString(1100630) Then
                                    q = StringTable.ReadString(1100630)
                                ElseIf qa = StringTable.ReadString(1556956) Then
                                    q = StringTable.ReadString(1100653)
                                ElseIf qa = StringTable.ReadString(1426656) Then
                                    q = StringTable.ReadString(1100653)
                                ElseIf qa = StringTable.ReadString(1100653) Then
                                    q = StringTable.ReadString(1100653)
                                End If
                            End If

                            If arrayfieds(j) = StringTable.ReadString(1644495) Then

                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)

                                ElseIf qa = StringTable.ReadString(107705) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(1648839) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13384) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(782546) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(1648856) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1644544) Then

                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1548682) Then

                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1447568) Then

                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1644612) Then

                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(1093407) Then

                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(1236031) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(821403) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(107892) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(94529) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arrayfieds(j) = StringTable.ReadString(916354) Then

                                qa = UCase(Replace(Replace(q, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                If qa = StringTable.ReadString(13381) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(5582) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(39355) Then
                                    q = StringTable.ReadString(13381)
                                ElseIf qa = StringTable.ReadString(13378) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(95054) Then
                                    q = StringTable.ReadString(13378)
                                ElseIf qa = StringTable.ReadString(89498) Then
                                    q = StringTable.ReadString(13378)
                                End If

                            End If

                            If arraydatatypes(j) = StringTable.ReadString(107892) Then
                                If arrayfieds(j) = StringTable.ReadString(1644395) Then
                                    sql2 = sql2 + LookupHandlers.FormatAmount2(dt1.Rows(rowNumber).Item(arrayfieds(j)).ToString.Trim, StringTable.ReadString(841564), 5) + StringTable.ReadString(798982)
                                Else
                                    sql2 = sql2 + LookupHandlers.FormatAmount2(dt1.Rows(rowNumber).Item(arrayfieds(j)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                                End If
                            ElseIf arraydatatypes(j) = StringTable.ReadString(107705) Then
                                sql2 &= If(dt1.Rows(rowNumber).Item(arrayfieds(j)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(dt1.Rows(rowNumber).Item(arrayfieds(j)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)

                            ElseIf arraydatatypes(j) = StringTable.ReadString(95057) Then
                                sql2 &= LookupHandlers.FormatQuotedSegment(dt1.Rows(rowNumber).Item(arrayfieds(j)).ToString.Trim, arraysizes(j), StringTable.ReadString(841564)) & StringTable.ReadString(798982)

                            Else

                                sql2 &= If(dt1.Rows(rowNumber).Item(arrayfieds(j)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt1.Rows(rowNumber).Item(arrayfieds(j)).ToString.Trim, arraysizes(j), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)

                            End If

                        Next


                        sql2 = Mid(sql2, 1, Len(sql2) - 2) & StringTable.ReadString(794957)

                    Next

                    sql2 &= StringTable.ReadString(1648877).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)

                    sql2 &= StringTable.ReadString(1671899)

                    sql2 &= StringTable.ReadString(910160)

                    myCmd.Connection = DictionaryAddIn.Connection
                    myCmd.CommandText = StringTable.ReadString(910211)
                    rowNumber = myCmd.ExecuteNonQuery()

                    myCmd.CommandText = StringTable.ReadString(910425)
                    rowNumber = myCmd.ExecuteNonQuery()

                    myCmd.Connection = DictionaryAddIn.Connection
                    myCmd.CommandType = CommandType.Text
                    myCmd.CommandText = sql2

                    Dim messageParameter As SqlParameter = myCmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    myCmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                    myCmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

                    DictionaryAddIn.BypassTriggers = True
                    Try
                        myCmd.ExecuteNonQuery()
                        resultMessage = myCmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                    Finally
                        DictionaryAddIn.BypassTriggers = False
                        myCmd.CommandText = StringTable.ReadString(910211)
                        rowNumber = myCmd.ExecuteNonQuery()
                    End Try

                    DictionaryAddIn.ShowMessage(resultMessage.Trim, StringTable.ReadString(1672077), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

                Catch ex As Exception
                    DictionaryAddIn.BypassTriggers = False

                    DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1646141), 0, 16, "", Color.Red, StringTable.ReadString(12546))

                End Try

            End If

        End If

    End Sub

End Class
End Namespace
