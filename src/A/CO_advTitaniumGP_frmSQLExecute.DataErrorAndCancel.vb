' Handles two form events: grid data errors on null cells are let through while other errors are
' shown to the user and cancelled, and the Cancel button runs the SQL cancel routine on its own
' thread.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports Excel = Microsoft.Office.Interop.Excel
Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "Object: dgvResults_DataError"

    Private Sub CO_dgvResults_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)

        Try

            ' sender is used late-bound as the grid, so a DBNull cell value is accepted without a
            ' message.
            If IsDBNull(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value()) Then
                'Is the value from the record added?

                e.Cancel = False
                Exit Sub
            Else
            End If

            Dim bResult As Boolean = CO_advMessage(e.Exception.Message, "Invalid Data", vbOKOnly, MsgBoxResult.Ok, "", Nothing)
            e.Cancel = True

        Catch ex As System.Exception
        End Try

    End Sub

#End Region

#Region "Object: btnCancel"

    Private Sub CO_btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCancel.Click

        Dim cancelThread As System.Threading.Thread
        cancelThread = New System.Threading.Thread(AddressOf CO_SQLThread_Cancel)
        Me.CO_btnCancel.Enabled = False

        cancelThread.Start()
        ' Join keeps the click handler waiting until the cancel routine returns.
        cancelThread.Join()

    End Sub

#End Region

End Class
End Namespace
