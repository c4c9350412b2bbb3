' Shared helpers that append lines to a local log file, map sales document numbers, show a
' template dialog, load tab-separated clipboard text into a DataTable and trim text for SQL.
' Several methods read state kept on CO_advTitaniumGP_TitaniumGP: CO_InWebClient picks a code
' path, CO_tgpPasteBuffer supplies pasted text in place of the clipboard, and CO_advTemplateFrm
' holds one reusable dialog. The methods do not depend on each other and need no call order.
Imports System.ComponentModel
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Mail
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports Microsoft.Win32




Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

    Public Shared Function CO_WriteToTempLog(ByVal MsgStr As String) As Boolean
        Dim bLog As Boolean
        Dim strFileDir As String
        Dim sw As StreamWriter


        ' The path is relative, so the file is looked up in the current working directory.
        strFileDir = "TempLog.txt"


        ' The log is only appended to when the file already exists; a missing file is never
        ' created and the message is dropped.
        If (System.IO.File.Exists(strFileDir)) Then
            sw = New StreamWriter(strFileDir, True)

            sw.WriteLine(MsgStr)

            sw.Close()
        End If
        Return bLog
    End Function


    Public Shared Function CO_GetMessages()
        ' The messages to this company's sessions (TGP_Messages) are read where the remote commands read them.
        CO_advTitaniumGP_TGPRemote.CO_ResetDayCloseConfigAllUsers()
        Return False
    End Function

    Public Shared Function CO_ExpiredTGP()

        ' Returns True on or before the fixed cutoff day and False once today is later than it.
        If System.DateTime.Today > CDate("12/31/2099").AddDays(0) Then
            Return False
        Else
            Return True
        End If

    End Function


    Private Function CO_GetMenuObject(ByVal MenuObj As String)

        Dim glAccountForm

        glAccountForm = Dynamics.Forms.GlAccountMaintenance

        ' The call is late bound because glAccountForm is declared without a type; MenuObj is not
        ' used.
        glAccountForm.DoMenuItem()
        Return glAccountForm

    End Function

    Public Shared Function CO_getSOPType(ByVal docnumber As Integer) As Integer
        Dim strSOPDoumentType As Integer
        ' Numbers above CO_CustomerPayments are shifted up by CO_CashReceipt, and
        ' CO_CustomerPayments itself becomes CO_RMCashSaleType. Numbers from CO_Document down, and
        ' those between the two, are returned unchanged.
        If (docnumber > CO_SOPType.CO_Document) Then

            If (docnumber > CO_SOPType.CO_CustomerPayments) Then
                strSOPDoumentType = docnumber + CO_SOPType.CO_CashReceipt
            ElseIf (docnumber = CO_SOPType.CO_CustomerPayments) Then

                strSOPDoumentType = CO_SOPType.CO_RMCashSaleType


            Else

                strSOPDoumentType = docnumber

            End If
        Else

            strSOPDoumentType = docnumber

        End If
        Return strSOPDoumentType
    End Function

    Private Sub CO_GetIPAddress()

    End Sub


    Public Shared Function CO_advTemplate(ByVal sTablePrefix As String, ByVal sTitle As String, Optional ByVal bUpdate As Integer = 0, Optional ByVal iSendToProcess As Integer = 0, Optional ByVal iFromUtil As Integer = 0) As Integer

        Dim bAnswer As Integer = 0
        ' In the web client no dialog is shown and 0 is returned.
        If CO_advTitaniumGP_TitaniumGP.CO_InWebClient Then
        Else
            ' One dialog instance is reused across calls, and it is rebuilt when it was never made
            ' or has been disposed.
            If CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm = New CO_advTitaniumGP_frmTemplate
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm.IsDisposed Then
                CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm = New CO_advTitaniumGP_frmTemplate
            End If

            If bUpdate = 1 Then

                CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm.CO_bUpdate = True
            Else

                CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm.CO_bUpdate = False
            End If


            ' ShowDialog blocks until the form closes, so CO_TemplateAnswer is read only after the
            ' user answers.
            Dim result = CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm.ShowDialog

            bAnswer = CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm.CO_TemplateAnswer

        End If

        Return bAnswer
    End Function

    ''' <summary>
    ''' A completed paste returns True; an empty clipboard, or any exception, returns False.
    ''' </summary>
    Public Shared Function CO_Clipboard2DataTable(ByRef DT As DataTable)

        Dim [dO] As IDataObject

        Dim strClipboard As String

        Try
            strClipboard = ""
            ' A non-blank paste buffer takes priority over the system clipboard. It is cleared so
            ' that its text is used only once.
            If CO_advTitaniumGP_TitaniumGP.CO_InWebClient Or (CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer.Trim() <> "" = True) Then

                strClipboard = CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer
                CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                [dO] = New DataObject(DataFormats.Text, strClipboard)
            Else
                [dO] = Clipboard.GetDataObject()

            End If

            If (([dO] Is Nothing) = False) Then

                If [dO].GetDataPresent(DataFormats.UnicodeText) Then
                    Dim clipboardData As Object = Nothing
                    Dim dataRows As Array
                    Dim columns As Array
                    Dim col As Integer
                    Dim columnCount As Integer = 0
                    Dim bAddColumns As Boolean = True
                    Dim bAddRows As Boolean = True
                    Dim bPaste As Boolean = False
                    Dim row As Integer
                    Dim r As DataRow


                    If CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True Or strClipboard <> "" Then
                        clipboardData = strClipboard
                    Else
                        clipboardData = Clipboard.GetData(DataFormats.UnicodeText)
                    End If

                    ' Rows are split on CR only, so each LF of a CRLF pair stays at the start of
                    ' the next row and is stripped per cell below. For example,
                    ' "a<Tab>b<CR><LF>1<Tab>2<CR><LF>" gives three rows: "a","b" and "1","2" are
                    ' added, and the final row "<LF>" is blank and is skipped.
                    dataRows = clipboardData.ToString().Split(New Char() {ControlChars.Cr})


                    For row = 0 To dataRows.Length - 1

                        columns = dataRows(row).ToString().Split(New Char() {ControlChars.Tab})

                        If Not columnCount = 0 Then
                        Else

                            ' The first row fixes the column count for the whole paste.
                            columnCount = columns.Length
                        End If
                        ' Rows that are blank after trimming are exempt from the count check. A
                        ' non-blank row with a different count shows the message and returns True,
                        ' and any rows already added stay in DT.
                        If ((columnCount = columns.Length) = False And dataRows(row).ToString().Trim().Length > 0) Then

                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("New:" & columnCount.ToString().Trim & ". Old:" & row.ToString() & ". Columns: " & columns.Length.ToString().Trim & ".", "DataTable Error!", 1, 1, "", Color.Gold, "Error with DataTable.")
                            Return True
                        ElseIf bAddColumns = True Then


                            ' Columns are added without names only while processing the first row,
                            ' so the DataTable supplies default column names. The first row is
                            ' added as data, not as headers.
                            For col = 0 To columns.Length - 1

                                Dim NewCol As DataColumn = DT.Columns.Add()
                            Next
                            bAddColumns = False
                        End If


                        r = DT.NewRow
                        ' Split always yields at least one element, so bPaste becomes True as soon
                        ' as any row is processed.
                        If (columns.Length > 0 = True) Then
                            bPaste = True
                        End If
                        bAddRows = False

                        For iCol As Integer = 0 To columns.Length - 1


                            r(iCol) = Replace(Replace(CStr(columns(iCol)), vbLf, ""), vbCr, "")


                            If (r(iCol).ToString() <> "" = True) Then bAddRows = True
                        Next
                        If bAddRows = True Then

                            DT.Rows.Add(r)
                        Else

                            ' The row was never added to DT, so a row whose cells are all empty is
                            ' simply discarded.
                            r.Delete()
                        End If
                    Next


                    If (bPaste = True = True And dataRows.Length > 0 = True) Then

                        CO_Clipboard2DataTable = True
                    Else

                        CO_Clipboard2DataTable = False
                    End If
                Else

                    CO_Clipboard2DataTable = False
                End If
            Else

                CO_Clipboard2DataTable = False
            End If
        Catch ex As System.Exception
            CO_Clipboard2DataTable = False
        End Try
    End Function


    Public Shared Function CO_PrepSql(ByVal sql As String, Optional ByVal Length As Integer = -1, Optional ByVal quotes As String = "") As String
        Dim sqlQuotes = sql.Replace("'", "''")
        Dim sqlPercs = sql.Replace("%", "[%]")
        Dim sqlSemi = sql.Replace(";", ",")
        Dim sqlDash = sql.Replace("--", "~~")
        Dim sqlSpace = sql.Replace("  ", " ")

        Dim cleanSql As String

        ' A Length of -1 means the whole string is kept. A Length larger than the string also
        ' keeps all of it, because Left stops at the end.
        If Length = -1 Then

            Length = sql.Length
        End If

        If Left(sql, Length) <> "" = True Then
            ' All spaces are removed and each single quote is doubled. For example, "O'Brien Co"
            ' becomes "O''BrienCo", and with Length 3 it becomes "O''".
            cleanSql = Replace(Replace(Left(sql, Length), " ", ""), "'", "''")
        Else


            cleanSql = ""
        End If

        Return cleanSql
    End Function

End Class
End Namespace
