' Builds a message naming source columns that have no match in a given list, copies SQL Server
' info messages into the shared CO_tgpPasteRecords value, and shows a progress form on its own
' thread. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_GlobalProcedures
Imports System.IO.StreamReader
Imports VB = Microsoft.VisualBasic
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.diagnostics

REM			'------------------------------------------------------------------------------------------------------------------------ 
REM			' Event		: Paste records from the clipboard to the current table window
REM			'------------------------------------------------------------------------------------------------------------------------ 

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

        Public Shared Function CO_UnmatchedColumns(ByVal dtTable As DataTable, _
                                                   ByVal strColumnsList() As String) As String
            Dim strTrimmedUC As String = ""
            ' Row 0 must exist, because its values label the columns.
            For intCounter As Integer = 0 To dtTable.Columns.Count - 1 Step 1
                ' Array.Find returns Nothing when no name matches, and VB treats Nothing = "" as
                ' True. Columns whose row-0 value is blank are skipped even when unmatched. For
                ' example, an unmatched third column headed "qty" adds "Column 3 QTY, ".
                If Array.Find(strColumnsList, Function(s) s = dtTable.Columns.Item(intCounter).ColumnName) = "" And dtTable.Rows(0).Item(intCounter).ToString.ToUpper.Trim <> "" Then
                    strTrimmedUC = strTrimmedUC + "Column " + (intCounter + 1).ToString + " " + IIf(dtTable.Rows(0).Item(intCounter).ToString.ToUpper.Trim = "", "", dtTable.Rows(0).Item(intCounter).ToString.ToUpper.Trim) + ", "
                End If
            Next

            If strTrimmedUC.Trim <> "" Then
                ' Wraps the list with the trailing comma kept, giving "Columns Column 3 QTY,  not
                ' imported"; when every column matches, an empty string is returned.
                strTrimmedUC = "Columns " + strTrimmedUC + " not imported"
            End If

            Return strTrimmedUC
        End Function

        Public Shared Sub CO_cn2_InfoMessage(ByVal sender As Object, ByVal e As SqlInfoMessageEventArgs)
            Try
                'Inform the user that something is occurring
                CO_tgpPasteRecords = e.Message.ToString + VB.vbCrLf
                ' Processes pending window messages on the calling thread so the UI can repaint.
                System.Windows.Forms.Application.DoEvents()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Shared Sub CO_ShowProgress()
            Try
                ' A new thread is a foreground thread by default, so the process stays alive until
                ' the form closes.
                Dim oThread As New System.Threading.Thread(AddressOf CO_ShowProgressThread)
                oThread.Start()

            Catch ex As Exception

            End Try
        End Sub

        Private Shared Sub CO_ShowProgressThread()
            Using myForm As New CO_advTitaniumGP_frmProgressBar
                myForm.CO_FormTitle = "Titanium GP - Paste"
                ' Application.Run starts a message loop on this thread and blocks until the form
                ' closes; Using then disposes it.
                System.Windows.Forms.Application.Run(myForm)
            End Using
        End Sub

    End Class
End Namespace
