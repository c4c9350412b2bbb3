' Handles events on the log form's input tab. A grid data-error handler cancels errors on DBNull
' cells silently and otherwise shows the exception message before cancelling. Two buttons export
' the input log grid and the undo log grid through CO_GenerateExcel, each with its own title.
' Every handler sends failures to tslError_ItemClicked, which forwards them to
' advTitaniumGPShared.CO_HandleException, and then rethrows.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_Connect
Imports Dynamics
Imports System.Data.SqlClient
Imports MSForms = System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports Microsoft.Dexterity.Applications
Imports A.CO_GP
Imports A.CO_advMSSQL
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Namespace A

Partial Public Class CO_advTitaniumGP_frmLog
    Inherits MSForms.Form

#Region "Input"

    Private Sub CO_dgvResults_DataError(ByVal sender As Object, ByVal e As MSForms.DataGridViewDataErrorEventArgs)
        Dim caughtError As Exception
        Dim errorLevel As Integer
        Try
            Try
                ' A DBNull cell value is cancelled with no message, and the GoTo leaves the inner
                ' Try directly for label s.
                If IsDBNull(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    e.Cancel = True
                    GoTo s
                End If

                Dim res As Boolean = CO_advMessage( _
                e.Exception.Message, _
                "Error", _
                1, _
                0, _
                "", _
                CO_advTitaniumGP_frmLog.ActiveForm.BackColor, _
                "TXTMSGERRSAVE")

                e.Cancel = True
            Catch ex As Exception
                ' A failure in the inner block is recorded in caughtError with level 1 instead of
                ' propagating.
                caughtError = ex
                errorLevel = 1
            End Try
s:
        Catch ex As Exception
            tslError_ItemClicked(ex, Me, sender, e, caughtError, errorLevel)
            Throw
        End Try
    End Sub
    Private Sub CO_btnExcel_I_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_btnExcel_I.Click
        Try
            ' The second argument is the title passed along with the grid being exported.
            Call Me.CO_GenerateExcel(Me.CO_dgvInputLog, "CO_Input Log")
        Catch ex As Exception
            tslError_ItemClicked(ex, Me, sender, e)
            Throw
        End Try
    End Sub
    Private Sub CO_btnExcel_U_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_btnExcel_U.Click
        Try
            Call Me.CO_GenerateExcel(Me.CO_dgvUndoLog, "CO_Undo Log")
        Catch ex As Exception
            tslError_ItemClicked(ex, Me, sender, e)
            Throw
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Records an error raised in one of this form's handlers, with the grid's arguments and any
    ''' earlier failure; the handler rethrows it.
    ''' </summary>
    Private Sub tslError_ItemClicked(ByVal ex As Exception, ByVal form As Object, ByVal sender As Object, ByVal args As EventArgs, Optional ByVal inner As Exception = Nothing, Optional ByVal level As Integer = 0)
        ' Forwards all six values unchanged; inner and level default to Nothing and 0 when callers
        ' omit them.
        advTitaniumGPShared.CO_HandleException(ex, form, sender, args, inner, level)
    End Sub

End Class

End Namespace
