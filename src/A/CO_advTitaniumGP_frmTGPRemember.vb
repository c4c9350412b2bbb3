' A form for looking up the history of a chosen database table over a date range. On load it fills
' the table combo box from INFORMATION_SCHEMA, sets default dates and styles the results grid.
' Picking, leaving or pressing Enter/Down in the combo box reloads the key-field grid with that
' table's non-nullable columns. Execute joins those column names and sends them, the table name
' and both dates as parameters to a query whose results fill the grid. Both queries go through the
' shared connection on CO_advTitaniumGP_TitaniumGP, which load and Execute open through
' CO_sConnOpen.
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmTGPRemember

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_frmTGPRemember_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim alternatingRowStyle As DataGridViewCellStyle

        Dim cmd As New SqlClient.SqlCommand

        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)

        cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
        cmd.CommandType = CommandType.Text
        ' Grouping by table_name gives one entry per table or view name, without its schema, so
        ' the same name in two schemas appears once.
        cmd.CommandText = "select table_name from INFORMATION_SCHEMA.COLUMNS group by table_name"
        cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout

        Dim tableNamesReader As SqlClient.SqlDataReader
        tableNamesReader = cmd.ExecuteReader
        While tableNamesReader.Read
            Me.CO_cmbTables.Items.Add(tableNamesReader(0))
        End While
        tableNamesReader.Close()
        cmd = Nothing

        ' The start drops its time through the short-date string, and the end is one second before
        ' tomorrow: if today is day D, the range runs from D-1 at 00:00:00 to D at 23:59:59.
        Me.CO_dtStartDate.Value = (Today.AddDays(-1)).ToShortDateString
        Me.CO_dtEndDate.Value = (Today.AddDays(1)).AddSeconds(-1)

        alternatingRowStyle = New DataGridViewCellStyle
        alternatingRowStyle.BackColor = Color.FromArgb(220, 220, 220)
        Me.CO_dgvRemember.EnableHeadersVisualStyles = False
        Me.CO_dgvRemember.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
        Me.CO_dgvRemember.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Me.CO_dgvRemember.AlternatingRowsDefaultCellStyle = alternatingRowStyle
        ' The handler is attached in code rather than with Handles, and it numbers each row in the
        ' row header.
        AddHandler Me.CO_dgvRemember.RowPostPaint, AddressOf CO_dvgs_RowPostPaint
    End Sub

#Region "Utility Functions"
#Region "Button Events"
    Private Sub CO_btnExecute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnExecute.Click
        Dim EndDate As Date
        Dim startDate As Date
        Dim historyTable As System.Data.DataTable
        Dim cmd As SqlClient.SqlCommand
        Dim KeyFields As String
        Dim historyReader As SqlClient.SqlDataReader
        Dim ex As Exception
        Dim clrForeColor As Color

        cmd = New SqlClient.SqlCommand
        historyTable = New DataTable
        Try
            KeyFields = ""
            ' Only the names in the first column are joined: rows A, B and C give "A,B,C", and an
            ' empty grid gives an empty string.
            For Each drow As DataGridViewRow In CO_dgvPrimaryKeyFields.Rows
                If KeyFields = "" Then
                    KeyFields = drow.Cells(0).Value.ToString
                Else
                    KeyFields = KeyFields & "," & drow.Cells(0).Value.ToString
                End If
            Next
            ' An unchecked picker widens that side of the range to a far fixed bound, so leaving
            ' both unchecked covers every date from 1900 to 3000.
            If CO_dtStartDate.Checked Then
                startDate = CO_dtStartDate.Value
            Else
                startDate = "1900-01-01"
            End If
            If CO_dtEndDate.Checked Then
                EndDate = CO_dtEndDate.Value
            Else
                EndDate = "3000-01-01"
            End If

            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)

            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            cmd.CommandType = CommandType.Text

            ' The placeholder is replaced as text before the command runs, so the value from
            ' CO_TGPOldValue becomes part of the SQL itself, unlike the values passed as
            ' parameters below.
            cmd.CommandText = CO_RememberQuery.Replace(CO_HistoryStorePlaceholder, CStr(CO_advTitaniumGP_tgpFunctions.CO_TGPOldValue()))

            cmd.Parameters.Add("@CO_advTitaniumGP_gsTable", SqlDbType.NVarChar)
            cmd.Parameters("@CO_advTitaniumGP_gsTable").Direction = ParameterDirection.Input
            cmd.Parameters("@CO_advTitaniumGP_gsTable").Value = CO_cmbTables.Text

            cmd.Parameters.Add("@CO_advTitaniumGP_gsKeyFields", SqlDbType.NVarChar)
            cmd.Parameters("@CO_advTitaniumGP_gsKeyFields").Direction = ParameterDirection.Input
            cmd.Parameters("@CO_advTitaniumGP_gsKeyFields").Value = KeyFields

            ' The start date is sent under this parameter name.
            cmd.Parameters.Add("@CO_advTitaniumGP_gsPreviousValue", SqlDbType.NVarChar).Direction = ParameterDirection.Input
            ' The dates are sent as text without a time. An end value of 23:59:59 becomes that
            ' day's date alone. MMM uses the invariant culture's month abbreviations.
            cmd.Parameters("@CO_advTitaniumGP_gsPreviousValue").Value = startDate.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture)

            cmd.Parameters.Add("@CO_advTitaniumGP_gsEndDate", SqlDbType.NVarChar).Direction = ParameterDirection.Input
            cmd.Parameters("@CO_advTitaniumGP_gsEndDate").Value = EndDate.ToString("dd-MMM-yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' This value is fixed at 1 on every run.
            Dim prmValue As SqlClient.SqlParameter = cmd.Parameters.Add("@CO_advTitaniumGP_giValue", SqlDbType.Int)
            cmd.Parameters("@CO_advTitaniumGP_giValue").Direction = ParameterDirection.Input
            cmd.Parameters("@CO_advTitaniumGP_giValue").Value = 1

            historyReader = cmd.ExecuteReader
            ' Binding and then unbinding the emptied table resets the grid, so AutoGenerateColumns
            ' builds columns that match this result's schema.
            historyTable.Clear()
            CO_dgvRemember.DataSource = historyTable
            CO_dgvRemember.DataSource = Nothing
            historyTable.Load(historyReader)
            CO_dgvRemember.AutoGenerateColumns = True
            CO_dgvRemember.DataSource = historyTable
            CO_dgvRemember.Refresh()
            historyReader.Close()
            cmd = Nothing
            ' With two or more columns the second is widened, and with one column that column is
            ' widened.
            If CO_dgvRemember.Columns.Count > 1 Then
                CO_dgvRemember.Columns(1).Width = 170
            Else
                CO_dgvRemember.Columns(0).Width = 170
            End If

            CO_dgvRemember.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            CO_dgvRemember.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' If the result has no rows, Rows(0) throws and the Catch below shows the message,
            ' after the grid has already been bound.
            CO_dgvRemember.Rows(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
            CO_dgvRemember.Rows(0).Height = 60
        Catch ex
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " & ex.Message, "Custom Code (Execute Button Event)", True, False, "", clrForeColor, "Component")
        Finally
            ' This closes the reader when an exception came after ExecuteReader but before the
            ' Close above.
            If historyReader IsNot Nothing AndAlso Not historyReader.IsClosed Then
                historyReader.Close()
            End If
        End Try
    End Sub
#End Region
#Region "Form Events"
    ''' <summary>
    ''' Leaving the box, changing the selection and the keys in KeyUp all reload the key fields, so
    ''' typed and picked names both reach CO_GetKeyFields.
    ''' </summary>
    Private Sub CO_cmbTables_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_cmbTables.Leave
        CO_GetKeyFields()
    End Sub
    Private Sub CO_cmbTables_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_cmbTables.SelectedIndexChanged
        CO_GetKeyFields()
    End Sub
    Private Sub CO_dvgs_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Dim b As SolidBrush
        Dim ex As Exception

        Try
            ' The sender is read late-bound as the grid, and the 1-based row number is drawn 5
            ' pixels right of and 2 below the row's top-left corner.
            b = New SolidBrush(sender.RowHeadersDefaultCellStyle.ForeColor)
            Try
                e.Graphics.DrawString((e.RowIndex + 1).ToString(), _
                    e.InheritedRowStyle.Font, _
                    b, _
                    e.RowBounds.Location.X + 5, _
                    e.RowBounds.Location.Y + 2)
            Finally
                If b IsNot Nothing Then
                    b.Dispose()
                End If
            End Try
        Catch ex
            ' Swallow
        End Try
    End Sub
    Private Sub CO_cmbTables_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_cmbTables.KeyUp
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            CO_GetKeyFields()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Rebuilds the key-field grid for the table named in the combo box, using the shared
    ''' connection without opening it first.
    ''' </summary>
    Private Sub CO_GetKeyFields()
        Dim cmd As SqlClient.SqlCommand
        Dim keyFieldsReader As SqlClient.SqlDataReader
        Dim ex As Exception
        Dim clrForeColor As Color

        cmd = New SqlClient.SqlCommand
        Try
            ' Clearing the results keeps an earlier table's history from showing next to the new
            ' table's fields.
            CO_dgvRemember.DataSource = Nothing
            CO_dgvPrimaryKeyFields.Rows.Clear()
            CO_dgvPrimaryKeyFields.Columns.Clear()
            CO_dgvPrimaryKeyFields.Columns.Add("Field", "Field")
            CO_dgvPrimaryKeyFields.Columns.Add("Value", "Value")
            cmd.CommandType = CommandType.Text
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' Non-nullable columns stand in for key fields, and grouping by column_name collapses
            ' duplicates from same-named tables in different schemas.
            cmd.CommandText = "select column_name from INFORMATION_SCHEMA.COLUMNS where TABLE_NAME = @TableName and IS_NULLABLE='NO' group by column_name"
            cmd.Parameters.AddWithValue("@TableName", CO_cmbTables.Text.Trim)

            keyFieldsReader = cmd.ExecuteReader
            While keyFieldsReader.Read
                CO_dgvPrimaryKeyFields.Rows.Add(keyFieldsReader(0), "")
            End While
            keyFieldsReader.Close()
            cmd = Nothing

            ' Both columns were just added, so this holds here; it makes the Value column editable
            ' and puts the cursor in the first Value cell, ready for typing.
            If CO_dgvPrimaryKeyFields.ColumnCount > 1 Then
                CO_dgvPrimaryKeyFields.Columns(1).ReadOnly = False
                CO_dgvPrimaryKeyFields.Columns(0).Width = 170
                If CO_dgvPrimaryKeyFields.RowCount > 0 Then
                    CO_dgvPrimaryKeyFields.CurrentCell = CO_dgvPrimaryKeyFields(1, 0)
                End If
            End If
            CO_dgvPrimaryKeyFields.Focus()
        Catch ex
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " & ex.Message, "Remember Last Value Utility", True, False, "", clrForeColor, "Component")
        End Try
    End Sub
#End Region
End Class
End Namespace
