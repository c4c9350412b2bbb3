' Turns each result set of an already executed command's data reader into its own grid and
' row/column label, stacked down a panel, and then copies the command's parameter values back into
' the parameter controls. State is shared through form fields. The reader and command must be set
' before the call. CO_iTop sets where the next grid goes, and CO_iResultSets and CO_sParamOutput
' add up across result sets. The reader is used up and closed before any parameter is read,
' because SqlClient fills output parameters only after its reader closes.
Imports Microsoft.SqlServer.Server
Imports System.Threading.CountdownEvent
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Win32
Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits DexUIForm

    Private Sub CO_ExecutingResults()
        Try
            Dim mwait As Boolean = False
            ' With no reader there is nothing to show, and the parameter controls and Excel button
            ' are left as they are.
            If CO_sReaderResults Is Nothing Then
                Exit Sub
            End If 'If CO_sReaderResults Is Nothing Then
            ' DataTable.Load moves the reader to the next result set on its own. HasRows tests the
            ' set the reader is on now; when that set is empty, NextResult skips past it. So a
            ' result set with no rows gets no grid.
            While CO_sReaderResults.HasRows OrElse CO_sReaderResults.NextResult()

                Dim mlblResults As New Label
                Dim dgvResults As New DataGridView
                Dim bsResults As New BindingSource
                Dim mshowcolumns As Boolean
                Dim miTotalColumns As Integer


                ' Counts only the result sets that are shown. The count numbers the summary text,
                ' and a count of 1 later selects the single-grid layout.
                CO_iResultSets += 1

                CO_sTable = New DataTable
                ' Load reads every row of the current set and leaves the reader on the following
                ' set, or closes the reader when no set remains.
                CO_sTable.Load(CO_sReaderResults)

                mshowcolumns = True
                Dim bcolumnremoved As Boolean = False
                miTotalColumns = 0

                ' Removes one BID or Tied_To column per pass and leaves the For Each at once,
                ' because changing Columns while it is being walked breaks the enumeration. A pass
                ' that finds nothing ends the loop. For example, a table with both columns takes
                ' three passes.
                While mshowcolumns Or miTotalColumns > 254
                    bcolumnremoved = False
                    miTotalColumns = miTotalColumns + 1

                    Dim aDataColumns As Object
                    For Each aDataColumns In CO_sTable.Columns
                        If aDataColumns.ColumnName.ToString.Trim = "BID" Or aDataColumns.ColumnName.ToString.Trim = "Tied_To" Then
                            CO_sTable.Columns.RemoveAt(aDataColumns.Ordinal)
                            bcolumnremoved = True
                            Exit For
                        End If

                    Next
                    If bcolumnremoved = False Then
                        mshowcolumns = False
                    End If
                End While

                dgvResults.DataSource = bsResults
                bsResults.DataSource = CO_sTable

                'Datagridview Properties
                dgvResults.EnableHeadersVisualStyles = False
                dgvResults.AllowUserToAddRows = False
                dgvResults.AllowUserToDeleteRows = 0
                dgvResults.AllowUserToOrderColumns = False
                dgvResults.AllowUserToResizeColumns = False
                dgvResults.AllowUserToResizeRows = False
                dgvResults.ReadOnly = 0

                ' Each grid starts 10 pixels high at the running top, and each later grid sits 40
                ' pixels lower. Only a lone result set is given full height afterwards.
                dgvResults.Top = CO_iTop
                dgvResults.Width = CO_Panel2.Width - 40
                dgvResults.Height = 10
                dgvResults.Anchor = AnchorStyles.Top Or AnchorStyles.Right

                'Datagridview Distinct looks
                dgvResults.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue


                dgvResults.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
                AddHandler dgvResults.DataError, AddressOf CO_dgvResults_DataError

                ' Columns are sized to their content first, then set to fill; any column still
                ' wider than 500 pixels is cut back to 500.
                dgvResults.AutoResizeColumns()
                dgvResults.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                Dim acolums As DataGridViewColumn
                For Each acolums In dgvResults.Columns
                    If acolums.Width > 500 Then
                        acolums.Width = 500
                    End If 'If acolums.Width > 500 Then 
                Next

                ' Adds one summary block per set, closed by the RESULT_SET_END marker. The first
                ' Rows line is the reader's RecordsAffected, and the second is the loaded row
                ' count.
                CO_sParamOutput = CO_sParamOutput & vbNewLine & _
                                        "Result Set:" & CO_iResultSets.ToString.Trim & vbNewLine & _
                                        "Rows:" & CO_sReaderResults.RecordsAffected.ToString & vbNewLine & _
                                        "Rows:" & CO_sTable.Rows.Count.ToString & vbNewLine & _
                                        "Columns:" & CO_sTable.Columns.Count.ToString & "RESULT_SET_END"

                CO_iTop = CO_iTop + 40

                AddHandler dgvResults.RowPostPaint, AddressOf CO_dvgTGPExecute_RowPostPaint

                CO_Panel2.Controls.Add(dgvResults)

                mlblResults.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 10)
                mlblResults.Text = "Rows : " & CO_sTable.Rows.Count.ToString & " - Columns : " & CO_sTable.Columns.Count.ToString
                ' Puts the label 20 pixels to the right of the grid, on the same top.
                mlblResults.Left = dgvResults.Width + 20
                mlblResults.Height = 50
                mlblResults.Top = dgvResults.Top
                mlblResults.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                CO_Panel2.Controls.Add(mlblResults)

                ' The panel now holds the grid and label, so only the local references are
                ' dropped. The table is cleared so the next pass loads a new one.
                dgvResults = Nothing
                mlblResults = Nothing
                CO_sTable = Nothing

                ' After Load has consumed the last set, the reader is already closed, and calling
                ' HasRows or NextResult on it would fail.
                If CO_sReaderResults.IsClosed Then
                    Exit While
                End If

            End While 'While CO_sReaderResults.HasRows OrElse CO_sReaderResults.NextResult()
            ' A run with no result set leaves the reader open: it is closed so that the transaction can end.
            CO_sReaderResults.Close()

            Dim aControl As Object

            ' Any control that is neither a Label nor a DataGridView is treated as a possible
            ' parameter control; its Tag string picks how it is filled.
            For Each aControl In CO_Panel2.Controls
                ' Check the control type
                If (aControl.GetType Is GetType(System.Windows.Forms.Label) Or aControl.GetType Is GetType(System.Windows.Forms.DataGridView)) = False Then

                    ' The parameter fields carry no Tag (Nothing): they match no case below.
                    Select Case Convert.ToString(aControl.Tag).Trim
                        Case "TextType01", "TextType02", "TextType03", "TextType04", "TextType05", "TextType06", "TextType07", "TextType08", _
                             "TextType09", "TextType10", "TextType11", "TextType12", "TextType13", "TextType14", "TextType15", "TextType16"
                            CO_aTextBox = aControl
                            ' FieldName names the command parameter. Its value is written into the
                            ' box, then the name and value are added to the output text.
                            CO_aTextBox.Text = CO_sCmd.Parameters(CO_aTextBox.FieldName).Value.ToString
                            CO_sParamOutput = CO_sParamOutput & "PARAMETER_PREFIX" & CO_aTextBox.FieldName & "LINE_SUFFIX"
                            CO_sParamOutput = CO_sParamOutput & "VALUE_PREFIX" & CO_aTextBox.Text.Trim & "LINE_SUFFIX"

                        Case "CheckType01"
                            CO_aCheckBox = aControl
                            ' A DBNull value leaves the box unchecked; any other value is
                            ' converted with CBool.
                            CO_aCheckBox.Checked = Not IsDBNull(CO_sCmd.Parameters(CO_aCheckBox.FieldName).Value) AndAlso CBool(CO_sCmd.Parameters(CO_aCheckBox.FieldName).Value)
                            CO_sParamOutput = CO_sParamOutput & "PARAMETER_PREFIX" & CO_aCheckBox.FieldName & "LINE_SUFFIX"
                            CO_sParamOutput = CO_sParamOutput + "VALUE_PREFIX" + IIf(CO_aCheckBox.Checked, "TRUE_TEXT", "FALSE_TEXT") + "LINE_SUFFIX"

                        Case "DateType01", "DateType02", "DateType03", "DateType04", "DateType05", "DateType06"
                            CO_aDate = aControl
                            ' On DBNull the picker keeps its earlier date, and that date is still
                            ' written to the output.
                            If Not IsDBNull(CO_sCmd.Parameters(CO_aDate.FieldName).Value) Then CO_aDate.Value = CO_sCmd.Parameters(CO_aDate.FieldName).Value
                            CO_sParamOutput = CO_sParamOutput & "PARAMETER_PREFIX" & CO_aDate.FieldName & "LINE_SUFFIX"
                            CO_sParamOutput = CO_sParamOutput & "VALUE_PREFIX" & CO_aDate.Value.ToShortDateString.Trim & "LINE_SUFFIX"

                    End Select

                ElseIf CO_iResultSets = 1 Then
                    ' With a single result set, the grid fills the panel from its top down to 40 pixels
                    ' above the bottom.
                    If aControl.GetType Is GetType(System.Windows.Forms.DataGridView) Then
                        CO_aDataGridView = aControl
                        CO_aDataGridView.Height = CO_Panel2.Height - CO_aDataGridView.Top - 40
                        ' Anchoring all four sides lets the single grid resize along with the
                        ' panel.
                        CO_aDataGridView.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                    End If

                End If
            Next

            ' Excel export becomes available only after every result set and parameter has been
            ' filled in.
            CO_btnExcel.Enabled = True

        Catch ex As Exception
            ' A bare Throw re-raises the same exception with its original stack trace.
            Throw
        End Try

    End Sub
End Class
End Namespace
