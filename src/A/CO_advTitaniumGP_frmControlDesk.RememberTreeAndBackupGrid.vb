' Handles a table-selection tree view and a last-backup grid on the control desk form, plus two
' buttons. Only a sysadmin can change a tree checkbox, and a checked or unchecked node passes its
' state down to every descendant. The grid handlers are Shared. They draw a one-based row number
' in each row header and deal with cell data errors. Nothing is read from or written to the form's
' own instance state.
Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the node's new checked state to each direct child through CO_SetSubtreeChecked, which
    ''' goes on down the deeper levels. For a leaf, Count - 1 is -1, so the loop never runs.
    ''' </summary>
    Private Sub CO_tvRememberTables_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim b_CheckedValue As Boolean
        Dim o_tn As TreeNode
        Dim CO_li_i As Integer
        o_tn = e.Node
        b_CheckedValue = o_tn.Checked

        For CO_li_i = 0 To e.Node.Nodes.Count - 1
            CO_SetSubtreeChecked(o_tn.Nodes(CO_li_i), b_CheckedValue)
        Next CO_li_i
    End Sub

    Private Sub CO_tvRememberTables_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
        If (CO_IsSysAdmin = False) Then

            ' Cancelling here leaves the checkbox unchanged for users who are not sysadmin.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Depth-first recursion that sets the node before its children.
    ''' </summary>
    Private Sub CO_SetSubtreeChecked(ByVal o_Node As TreeNode, ByVal b_Checked As Boolean)
        Dim CO_li_i As Integer
        o_Node.Checked = b_Checked
        For CO_li_i = 0 To o_Node.Nodes.Count - 1
            CO_SetSubtreeChecked(o_Node.Nodes(CO_li_i), b_Checked)
        Next CO_li_i
    End Sub

    Private Sub CO_btnRegistration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnRegistration.Click
        Try
            ' Keeps one shared registration form. It is recreated when it has never been made or
            ' has been disposed, which happens when a shown form is closed. Calling Show on a
            ' disposed form would throw.
            If (CO_advTitaniumGP_TitaniumGP.CO_fRegistration Is Nothing) Then
                CO_advTitaniumGP_TitaniumGP.CO_fRegistration = New CO_advTitaniumGP_frmRegistration
            End If

            If (CO_advTitaniumGP_TitaniumGP.CO_fRegistration.IsDisposed) Then

                CO_advTitaniumGP_TitaniumGP.CO_fRegistration = New CO_advTitaniumGP_frmRegistration
            End If

            CO_advTitaniumGP_TitaniumGP.CO_fRegistration.Show()
            CO_advTitaniumGP_TitaniumGP.CO_fRegistration.BringToFront()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CO_btnDashboardRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnDashboardRefresh.Click
        CO_ProcessUnlocks()
    End Sub


    ''' <summary>
    ''' Writes RowIndex + 1 into the row header in the header's fore colour, 20 px right of and 4 px
    ''' below the row's top-left. For example, RowIndex 0 shows "1". The sender is accessed
    ''' late-bound as the grid.
    ''' </summary>
    Public Shared Sub CO_nDataGridView_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles CO_dgvLastBackup.RowPostPaint
        Dim CO_nBrush As SolidBrush
        Dim CO_er_Error As Exception
        Dim CO_cl_clrFore As System.Drawing.Color

        Try
            CO_cl_clrFore = CType(sender.RowHeadersDefaultCellStyle.ForeColor, System.Drawing.Color)

            CO_nBrush = New SolidBrush(CO_cl_clrFore)

            Try
                e.Graphics.DrawString((e.RowIndex + 1).ToString, e.InheritedRowStyle.Font, CO_nBrush, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
            Finally
                If CO_nBrush IsNot Nothing Then CO_nBrush.Dispose()
            End Try
        Catch CO_er_Error
        End Try
    End Sub

    Public Shared Sub CO_nDataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles CO_dgvLastBackup.DataError
        Dim CO_li_ColumnIndex As Integer
        Dim CO_er_Error As Exception
        Dim CO_cl_clr As System.Drawing.Color

        CO_li_ColumnIndex = 0

        Try
            ' Null cells are cancelled without a message, so only other bad values reach the user.
            If (IsDBNull(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = True) Then
                e.Cancel = True
                Exit Sub

            End If

            CO_advTitaniumGP_TitaniumGP.CO_advMessage(e.Exception.Message, "", , CO_ig_IsLegal, "", CO_cl_clr, "Invalid data entered.")
            e.Cancel = True

        Catch CO_er_Error
        End Try
    End Sub


End Class
End Namespace
