' Prepares the log form on load: a twelve-month date range, tab images, identical styling and
' handlers for both log grids, and an event log object whose enabled flag and row limit come from
' configuration. Errors are shown in a box titled with the form's caption.
Namespace A
Partial Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created only in Load, with its flag and limit set from the configuration checks there.
    ''' </summary>
    Private CO_oEventLog As CO_advTitaniumGP_tgpEventLog

    Private Sub CO_frmLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure skips the remaining steps and is reported. If an earlier step fails, CO_oEventLog
        ' stays Nothing.
        Try
            ' First day of the month eleven months back, so the range covers the current month and
            ' the eleven before it.
            CO_dStart.Value = New Date(Today.Year, Today.Month, 1).AddMonths(-11)
            ' Tomorrow rather than today, so the range reaches past the current day.
            CO_dEnd.Value = Today.AddDays(1)
            CO_dtClearLog.Value = New Date(Today.Year, Today.Month, 1).AddMonths(-11)

            CO_ImageList1.Images.Add("tab_folder", CO_advTitaniumGP_My_Resources_Resources.tab_folder)
            CO_ImageList1.Images.Add("tab_folder_page", CO_advTitaniumGP_My_Resources_Resources.tab_folder_page)
            CO_ImageList1.Images.Add("tab_date", CO_advTitaniumGP_My_Resources_Resources.tab_date)

            ' One light-grey style object serves as the alternating-row style of both grids.
            Dim dvgs As New DataGridViewCellStyle
            dvgs.BackColor = System.Drawing.Color.FromArgb(242, 242, 242)

            CO_dgvInputLog.EnableHeadersVisualStyles = True
            CO_dgvInputLog.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            CO_dgvInputLog.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            CO_dgvInputLog.AlternatingRowsDefaultCellStyle = dvgs
            AddHandler CO_dgvInputLog.DataError, AddressOf CO_dgvResults_DataError
            AddHandler CO_dgvInputLog.RowPostPaint, AddressOf CO_dvgs_RowPostPaint

            CO_dgvUndoLog.EnableHeadersVisualStyles = True
            CO_dgvUndoLog.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            CO_dgvUndoLog.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            CO_dgvUndoLog.AlternatingRowsDefaultCellStyle = dvgs
            AddHandler CO_dgvUndoLog.DataError, AddressOf CO_dgvResults_DataError
            AddHandler CO_dgvUndoLog.RowPostPaint, AddressOf CO_dvgs_RowPostPaint

            CO_oEventLog = New CO_advTitaniumGP_tgpEventLog
            ' The setting counts as on only when its text reads TRUE in any letter case.
            If (CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_Setup", "SYS00500", "", "", False, False).ToString().ToUpper() = "TRUE") Then
                CO_oEventLog.CO_Enabled = True
                ' Val reads leading digits, so "250x" gives 250 and non-numeric text gives 0; too
                ' large a number makes CInt throw.
                CO_oEventLog.CO_LimitTo = CInt(Val(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_LimitTo", "SYS00500", "", "", False, False).ToString()))
            Else
                CO_oEventLog.CO_Enabled = False
                CO_oEventLog.CO_LimitTo = 1000
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
End Class
End Namespace
