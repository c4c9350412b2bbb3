' Fills the form's grid with open Payables Management batch rows returned by a stored procedure,
' then formats the columns for display. After the data is bound, rows that repeat the previous
' row's column 9 value have their balance and amount fields blanked or zeroed. Errors raised while
' loading or formatting are shown in a message box rather than passed to the caller.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Drawing.Printing
Imports System.Web.Services
Imports System.ServiceModel
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge


Namespace A
Partial Public Class CO_advTitaniumGP_frmGrid

    Inherits Microsoft.Dexterity.Shell.DexUIForm


    Private Sub CO_GetPMBatch(ByVal e As String, ByVal g As String)

        Dim oBS As BindingSource

        Try

            Dim Col As Integer
            Dim sSQL As String

            oBS = New BindingSource()

            Try

                ' Single quotes are doubled so each argument stays one string literal, e.g. AB'C
                ' is sent as 'AB''C'.
                sSQL = "Exec CO_advTitaniumGP_GetPMBatches" & " '" & Replace(e, "'", "''") & "'," & " '" & Replace(CO_Key1, "'", "''") & "'"

                Col = 0

                ' The grid is bound to the empty BindingSource first, so its columns are generated
                ' once the query result is assigned on the next line.
                CO_dGrid.DataSource = oBS

                oBS.DataSource = CO_GetData(sSQL)

                'right-align the value columns and set the number formats.
                CO_dGrid.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' These fixed indexes, and those up to 28 below, assume the procedure returns at
                ' least 29 columns; if it returns fewer, the inner handler reports the error.
                CO_dGrid.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                CO_dGrid.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                CO_dGrid.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                CO_dGrid.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                CO_dGrid.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                CO_dGrid.Columns.Item(12).DefaultCellStyle.Format = CO_FORMAT_Amount
                CO_dGrid.Columns.Item(13).DefaultCellStyle.Format = CO_FORMAT_Amount
                CO_dGrid.Columns.Item(14).DefaultCellStyle.Format = CO_FORMAT_Amount
                CO_dGrid.Columns.Item(15).DefaultCellStyle.Format = CO_FORMAT_Amount
                CO_dGrid.Columns.Item(16).DefaultCellStyle.Format = CO_FORMAT_Number_4DP
                CO_dGrid.Columns.Item(17).DefaultCellStyle.Format = CO_FORMAT_Number_4DP
                CO_dGrid.Columns.Item(18).DefaultCellStyle.Format = CO_FORMAT_Number
                CO_dGrid.Columns.Item(19).DefaultCellStyle.Format = CO_FORMAT_Number

                If CO_dGrid.RowCount > 0 Then
                    'Resizes Columns
                    CO_dGrid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                End If
                ' Each of the first 20 columns is widened by 20 pixels after the optional
                ' auto-size, so the extra space is added to the fitted width.
                CO_dGrid.ColumnHeadersHeight = 21

                For Col = 0 To 19

                    CO_dGrid.Columns.Item(Col).Width = CO_dGrid.Columns.Item(Col).Width + 20

                Next Col

                CO_dGrid.Focus()

                'clear outstanding balances after reversals.
                For Col = 1 To CO_dGrid.RowCount - 2

                    ' Column 9 is never changed here, so each row is compared with the original
                    ' value above it. For RowCount 5, rows 1 to 3 are checked and the last row is
                    ' skipped; with two rows or fewer the loop does not run. In a run of equal
                    ' values, only the first row keeps its figures.
                    If CO_dGrid.Item(9, Col - 1).Value = CO_dGrid.Item(9, Col).Value Then

                        CO_dGrid.Item(18, Col).Value = ""
                        CO_dGrid.Item(19, Col).Value = ""
                        CO_dGrid.Item(20, Col).Value = ""
                        CO_dGrid.Item(21, Col).Value = ""
                        CO_dGrid.Item(22, Col).Value = ""
                        CO_dGrid.Item(23, Col).Value = ""
                        CO_dGrid.Item(24, Col).Value = ""
                        CO_dGrid.Item(26, Col).Value = ""
                        CO_dGrid.Item(27, Col).Value = ""
                        CO_dGrid.Item(28, Col).Value = ""
                        CO_dGrid.Item(12, Col).Value = 0
                        CO_dGrid.Item(13, Col).Value = 0
                        CO_dGrid.Item(14, Col).Value = 0
                        CO_dGrid.Item(15, Col).Value = 0
                        CO_dGrid.Item(16, Col).Value = 0
                        CO_dGrid.Item(17, Col).Value = 0

                    End If

                Next Col

            Catch ex As Exception

                ' Failures in the query or column setup end the method at this point, and the
                ' error message names this grid.
                Dim ErrNo1 As DialogResult = MessageBox.Show(ex.Message, "Load Payables Management Open Batch grid", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Err.Number = 0

            End Try

        Catch ex As Exception

            ' Only exceptions raised outside the inner block, such as while creating the
            ' BindingSource, reach the caller.
            Throw

        End Try

    End Sub

End Class

End Namespace
