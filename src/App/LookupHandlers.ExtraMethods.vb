Imports System.Data.SqlClient

Namespace App
    Partial Friend Class LookupHandlers

#Region "Extra Methods and functions"

        'Validate the existence of the cash book browse table 
        Public Shared Function V_CB_Browse_Table() As Boolean

            'If the table already exists do a truncate. 
            Dim cmd As New SqlCommand()
            Dim rs As SqlDataReader = Nothing
            Try

                'If the Table is Already Validated then there is no need to validate it every time
                If DictionaryAddIn.IsAuthenticated = True Then
                    Return True
                End If

                DictionaryAddIn.EnsureConnected(False)

                V_CB_Browse_Table = False
                DictionaryAddIn.IsAuthenticated = False

                cmd.CommandText = "IF EXISTS (SELECT * FROM sysobjects WHERE name='" & DictionaryAddIn.ServerName2 & "Browse'" & _
                                  " and xtype='U') BEGIN" & _
                                  " Truncate Table dbo." & DictionaryAddIn.ServerName2 & "Browse END"
                cmd.Connection = DictionaryAddIn.Connection
                rs = cmd.ExecuteReader()
                Dim blnRead As Boolean = rs.Read()
                If rs.HasRows Then
                    If rs(0) = StringTable.ReadString(10623) Then
                        V_CB_Browse_Table = True
                        DictionaryAddIn.IsAuthenticated = True
                    End If
                End If
                rs.Close()
            Catch e As System.Exception
                AppendLineToLogFile(e.Message)
            Finally
                If rs IsNot Nothing Then rs.Close()
                cmd.Dispose()
            End Try

        End Function
#End Region

        'Look up a value, falling back to the default when nothing is found
        Public Shared Function LookupSettingValue(ByVal pstrAccountNumber As String, _
                                                  ByVal pstrDBName As String, _
                                                  Optional ByVal pstrDefault As String = "") As String
            Dim CMD As New SqlCommand
            Dim RSMaster As SqlDataReader
            Dim strAccountDescription As String = ""

            Try
                DictionaryAddIn.EnsureConnected(False)
                CMD.Connection = DictionaryAddIn.FourthConnection
                CMD.CommandType = CommandType.Text
                CMD.CommandTimeout = 60

                CMD.CommandText = "select ACTDESCR from GL00105 with (nolock) where ACTNUMST = '" & DictionaryAddIn.ServerName2.Trim() & "'"
                RSMaster = CMD.ExecuteReader
                If RSMaster.Read Then
                    strAccountDescription = RSMaster(0).ToString()
                Else
                    strAccountDescription = ""
                End If
                RSMaster.Close()

                If strAccountDescription = "" Then
                    CMD.CommandText = StringTable.ReadString(840189) & DictionaryAddIn.ServerName2.Trim() & StringTable.ReadString(840238) & pstrAccountNumber.Replace("'", "''") & StringTable.ReadString(840313) & pstrDBName & StringTable.ReadString(121241)
                    RSMaster = CMD.ExecuteReader
                    If RSMaster.Read Then
                        strAccountDescription = RSMaster(0).ToString()
                    Else
                        strAccountDescription = ""
                    End If
                    RSMaster.Close()
                Else
                    strAccountDescription = ""
                End If

                If strAccountDescription = "" Then
                    strAccountDescription = pstrDefault
                End If

                CMD.Dispose()
                CMD = Nothing
            Catch ex As SqlException
                MessageBox.Show(ex.Message, "Titanium GP", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Titanium GP", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                LookupSettingValue = strAccountDescription
            End Try

        End Function

        Friend Shared Function IsValueSet() As Boolean
            IsValueSet = False

            If DictionaryAddIn.DatabaseName <> "" Then
                IsValueSet = True
            End If

        End Function

        Friend Shared Function ToFormattedMarkup(ByVal rtb As daltaDex.advRichTextBox) As String
            Dim bln_Bold As Boolean = False
            Dim bln_Italic As Boolean = False
            Dim bln_Underline As Boolean = False
            Dim str_Font_Family_Name As String = ctb_constDefault_Font
            Dim int_Font_size As Integer = 10

            Dim strHTMLCode As String = String.Format("<font face='{0}' size ='2'>", ctb_constDefault_Font)

            Dim i As Integer = 0
            Do While i < rtb.Text.Length
                rtb.Select(i, 1)

                If rtb.SelectionFont.Bold = True Then
                    If bln_Bold = False Then
                        strHTMLCode = strHTMLCode & "<b>"
                        bln_Bold = True
                    End If
                End If
                If rtb.SelectionFont.Bold = False Then
                    If bln_Bold = True Then
                        strHTMLCode = strHTMLCode & "</b>"
                        bln_Bold = False
                    End If
                End If

                If rtb.SelectionFont.Italic = True Then
                    If bln_Italic = False Then
                        strHTMLCode = strHTMLCode & "<em>"
                        bln_Italic = True
                    End If
                ElseIf rtb.SelectionFont.Italic = False Then
                    If bln_Italic = True Then
                        strHTMLCode = strHTMLCode & "</em>"
                        bln_Italic = False
                    End If
                End If

                If rtb.SelectionFont.Underline = True Then
                    If bln_Underline = False Then
                        strHTMLCode = strHTMLCode & "<ins>"
                        bln_Underline = True
                    End If
                ElseIf rtb.SelectionFont.Underline = False Then
                    If bln_Underline = True Then
                        strHTMLCode = strHTMLCode & "</ins>"
                        bln_Underline = False
                    End If
                End If

                If str_Font_Family_Name <> rtb.SelectionFont.FontFamily.Name Then
                    strHTMLCode = strHTMLCode & String.Format("<font face='{0}' size ='{1}'>", rtb.SelectionFont.FontFamily.Name, int_Font_size)
                    str_Font_Family_Name = rtb.SelectionFont.FontFamily.Name
                End If
                If int_Font_size <> rtb.SelectionFont.SizeInPoints Then
                    strHTMLCode = strHTMLCode & String.Format("<font face='{0}' size ='{1}'>", str_Font_Family_Name, rtb.SelectionFont.SizeInPoints)
                    int_Font_size = rtb.SelectionFont.SizeInPoints
                End If

                Dim strChar As String = rtb.SelectedText
                Select Case strChar
                    Case vbCrLf, vbCr, vbLf : strChar = "<br />"
                    Case Else
                        If strChar = constLine Then GoTo Code_Line
                        If strChar = "[AUTO-SIGNATURE]" Then GoTo CodeAuto_Signature
                        If strChar = "[SIGNATURE]" Then GoTo CodeSignature
                        If strChar = "<." Then GoTo Codepoint
                End Select
                GoTo Get_Out

Code_Line:
                strChar = "<hr />"
                i = i + (constLine.Length - 1)
                GoTo Get_Out
CodeAuto_Signature:
                strChar = "[AUTO-SIGNATURE]"
                i = i + ("[AUTO-SIGNATURE]").Length - 1
                GoTo Get_Out
CodeSignature:
                strChar = "[SIGNATURE]"
                i = i + ("[SIGNATURE]").Length - 1
                GoTo Get_Out

Codepoint:
                strChar = ""
                i = i + ("<.").Length - 1
                GoTo Get_Out

Get_Out:
                strHTMLCode = strHTMLCode & strChar
                i = i + 1
            Loop
            ToFormattedMarkup = strHTMLCode & String.Format("</font>", ctb_constDefault_Font)

        End Function

        Friend Shared Function ToStyledText(ByVal rtb As daltaDex.advRichTextBox) As String

            If rtb.Text.Length = 0 Then
                Return StringTable.ReadString(840836)
            End If

            Dim strHTMLCode As String

            Dim intSelStart As Long
            intSelStart = 0

            Dim intSelLength As Long
            intSelLength = rtb.TextLength

            rtb.Select(0, 1)

            strHTMLCode = "<font  face='"

            Dim strFont As String
            Dim bln_Bold As Boolean
            Dim bln_Italic As Boolean
            Dim strFontFamily As String
            Dim shtFontSize As Short
            strFont = rtb.SelectionColor.ToKnownColor.ToString
            bln_Bold = rtb.SelectionFont.Bold
            bln_Italic = rtb.SelectionFont.Italic
            strFontFamily = rtb.SelectionFont.FontFamily.Name
            shtFontSize = CType(rtb.SelectionFont.Size, Short)

            strHTMLCode = strHTMLCode & StringTable.ReadString(840864) & strFontFamily & StringTable.ReadString(840917) & CStr(shtFontSize) & StringTable.ReadString(840944) & strFont & StringTable.ReadString(840967)
            If bln_Bold = True Then strHTMLCode = strHTMLCode & "<b>"

            If bln_Italic = True Then strHTMLCode = strHTMLCode & "<em>"

            strHTMLCode = strHTMLCode & rtb.Text.Substring(0, 1)

            For i As Integer = 2 To rtb.Text.Length
                rtb.Select((i - 1), 1)
                If rtb.Text.Substring((i - 1), 1) = Convert.ToChar(10) Then
                    strHTMLCode = strHTMLCode & "<br />"
                End If

                If rtb.SelectionColor.ToKnownColor.ToString <> strFont Or rtb.SelectionFont.FontFamily.Name <> strFontFamily Or rtb.SelectionFont.Size <> shtFontSize Then

                    strHTMLCode = strHTMLCode & StringTable.ReadString(840981) & rtb.SelectionFont.FontFamily.Name & StringTable.ReadString(840917) & CStr(rtb.SelectionFont.Size) & StringTable.ReadString(840944) & rtb.SelectionColor.ToKnownColor.ToString & StringTable.ReadString(840967)

                End If
                If rtb.SelectionFont.Bold <> bln_Bold Then
                    If rtb.SelectionFont.Bold = False Then strHTMLCode = strHTMLCode & "</b>" Else strHTMLCode = strHTMLCode & "<b>"
                End If

                If rtb.SelectionFont.Italic <> bln_Italic Then
                    If rtb.SelectionFont.Italic = False Then strHTMLCode = strHTMLCode & "</em>" Else strHTMLCode = strHTMLCode & "<em>"
                End If

                strHTMLCode = strHTMLCode & Mid(rtb.Text, i, 1)

                strFont = rtb.SelectionColor.ToKnownColor.ToString
                bln_Bold = rtb.SelectionFont.Bold
                bln_Italic = rtb.SelectionFont.Italic
                strFontFamily = rtb.SelectionFont.FontFamily.Name
                shtFontSize = CType(rtb.SelectionFont.Size, Short)
            Next

            If bln_Bold = True Then strHTMLCode = strHTMLCode & "</b>"
            If bln_Italic = True Then strHTMLCode = strHTMLCode & "</em>"

            strHTMLCode = strHTMLCode & "</font></p>"

            rtb.Select(intSelStart, intSelLength)

            ToStyledText = strHTMLCode
        End Function

        Friend Shared Function AppendLineToLogFile(ByVal pstrError As String) As Boolean

            Dim strFilename As String
            strFilename = StringTable.ReadString(841077)

            'Appends to the log file only if it already exists
            If System.IO.File.Exists(strFilename) = True Then
                Dim sw As New System.IO.StreamWriter(strFilename, True)
                sw.WriteLine(pstrError)
                sw.Close()
            End If

            AppendLineToLogFile = Nothing

        End Function

        Public Shared Function GetDisabledValue()
            GetDisabledValue = False
        End Function

        Public Shared Function FormatDateCode(Optional ByVal pdteDate As Date = #1/1/1900#) As String
            Try

                If pdteDate = #1/1/1900# Then
                    'RETURN NOW DATE AS STRING
                    pdteDate = Now()
                End If

            Catch ex As Exception

            Finally
                FormatDateCode = Right("0" & pdteDate.Day.ToString, 2) & MonthName(pdteDate.Month, True) & _
                                 pdteDate.Year.ToString
            End Try
        End Function

        Private Function OpenGlAccountMaintenance(ByVal pstrAccount As String) As Object
            Dim gp As Microsoft.Dexterity.Applications.DynamicsDictionary.GlAccountMaintenanceForm

            gp = Microsoft.Dexterity.Applications.Dynamics.Forms.GlAccountMaintenance

            gp.Open()
            OpenGlAccountMaintenance = gp
        End Function

        Public Shared Function NextLevel(ByVal pintOnOff As Integer) As Integer

            If pintOnOff > 2 Then
                If pintOnOff > 3 Then
                    Return pintOnOff + 1
                ElseIf pintOnOff = 3 Then
                    Return 4
                Else
                    Return pintOnOff
                End If
            Else
                Return pintOnOff
            End If

        End Function

        Private Sub ResetState()
        End Sub

        Friend Shared Function ShowOptionsDialog(ByVal pstrMessage As String, ByVal pstrTitle As String, Optional ByVal pintShowUpdate As Integer = 0, Optional ByVal pintOption2 As Integer = 0, Optional ByVal pintOption3 As Integer = 0) As Integer
            ShowOptionsDialog = 0

            If DictionaryAddIn.UseDexWarnings Then
                Dim blnResult As Boolean = Microsoft.Dexterity.Applications.Dynamics.Forms.SyVisualStudioHelper.Functions.DexWarning.Invoke(StringTable.ReadString(115391))
            Else
                DictionaryAddIn.OptionDialog = Nothing
                If DictionaryAddIn.OptionDialog Is Nothing Then
                    DictionaryAddIn.OptionDialog = New TemplateOptionsForm()
                End If
                If DictionaryAddIn.OptionDialog.IsDisposed Then
                    DictionaryAddIn.OptionDialog = New TemplateOptionsForm()
                End If

                If pintShowUpdate = 1 Then
                    DictionaryAddIn.OptionDialog._showUpdateOption = True
                Else
                    DictionaryAddIn.OptionDialog._showUpdateOption = False
                End If

                DictionaryAddIn.OptionDialogOpen = True
                Dim dlgResult As DialogResult = DictionaryAddIn.OptionDialog.ShowDialog()
                ShowOptionsDialog = DictionaryAddIn.OptionDialog._choice
            End If

        End Function

        'Paste tab-delimited clipboard text into a DataTable
        Public Shared Function PasteClipboardIntoTable(ByRef dt As DataTable) As Object

            Try
                Dim strText As String = "" '	Temp data 
                Dim clipboardData As System.Windows.Forms.IDataObject
                If DictionaryAddIn.UseDexWarnings = True Or DictionaryAddIn.gstrStickDataTable.Trim <> "" Then
                    strText = DictionaryAddIn.gstrStickDataTable
                    DictionaryAddIn.gstrStickDataTable = ""
                    clipboardData = New System.Windows.Forms.DataObject(System.Windows.Forms.DataFormats.Text, strText)
                Else
                    clipboardData = Clipboard.GetDataObject()
                End If

                If clipboardData Is Nothing = True Then
                    Return False
                End If

                If clipboardData.GetDataPresent(System.Windows.Forms.DataFormats.UnicodeText) = True Then

                Else
                    Return False
                End If

                Dim pastedRow As DataRow

                Dim textLines As Array

                Dim cellsPerRow As Integer = -1

                Dim i As Integer

                Dim lineCells As Array

                Dim have_data As Boolean

                Dim have_FirstDelimeter As Boolean

                Dim create As Boolean

                Dim clipboardText As Object = Nothing

                If DictionaryAddIn.UseDexWarnings = True Or strText.Trim <> "" Then
                    clipboardText = strText
                Else
                    clipboardText = System.Windows.Forms.Clipboard.GetData(System.Windows.Forms.DataFormats.UnicodeText)
                End If

                textLines = clipboardText.ToString.Replace(vbCrLf, vbCr).Split(Chr(13))

                For a As Integer = 0 To textLines.Length - 1
                    lineCells = textLines(a).ToString.Split(Chr(9))

                    If cellsPerRow = -1 Then
                        cellsPerRow = lineCells.Length
                    End If

                    If Not (cellsPerRow = lineCells.Length) And lineCells.Length > 1 Then

                        DictionaryAddIn.ShowMessage("File is not of one type only. There is error in File on Line " & cellsPerRow.ToString.Trim & " because the Count of cells is " & a.ToString & " and " & lineCells.Length.ToString.Trim & " cells on previous Line(s)", StringTable.ReadString(9819), 0, 0, "", Color.Gold, "W7511")

                        Return False
                    End If

                    If have_FirstDelimeter = False Then
                        For i = 0 To lineCells.Length - 1

                            dt.Columns.Add()

                        Next
                        have_FirstDelimeter = True
                    End If

                    pastedRow = dt.NewRow()

                    If lineCells.Length > 1 Then have_data = True

                    create = False
                    For i = 0 To lineCells.Length - 1

                        pastedRow(i) = Replace(Replace(lineCells(i), vbTab, "", 1, -1), vbCrLf, "", 1, -1)

                        If pastedRow(i).ToString <> "" Then create = True

                    Next

                    If create = True Then
                        dt.Rows.Add(pastedRow)

                    Else
                        pastedRow.Delete()

                    End If

                Next

                If have_data = True And textLines.Length >= 2 Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                Return False
            End Try

        End Function

    End Class
End Namespace
