' Gives three text boxes on the SQL library form placeholder behaviour and sets the form up when
' it loads. Each box shows a default string in dark gray while it is empty. Entering the box
' clears that string and switches to a working colour, and leaving it blank puts the default back.
' Leaving the title or description box also refreshes the property grid, which Load points at
' CO_SQLLibAppSet before it finishes with CO_ReloadSPs. Every handler passes its exceptions to
' ErrorCheck with the form, sender and event args.
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLLibrary
    Inherits System.Windows.Forms.Form

    Friend WithEvents CO_btnDeactivate As System.Windows.Forms.Button
    Friend WithEvents CO_lbActiveSPs As System.Windows.Forms.ListBox
    Friend WithEvents CO_lblDesccription As System.Windows.Forms.Label
    Friend WithEvents CO_lbStoredProcs As System.Windows.Forms.ListBox
    Friend WithEvents CO_btnSearch As System.Windows.Forms.Button
    Friend WithEvents CO_txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents CO_btnUnmark As System.Windows.Forms.Button
    Friend WithEvents CO_btnMark As System.Windows.Forms.Button
    Friend WithEvents CO_dgvExecSecurity As System.Windows.Forms.DataGridView
    Friend WithEvents CO_Label5 As System.Windows.Forms.Label
    Friend WithEvents CO_cmbSecurity As System.Windows.Forms.ComboBox
    Friend WithEvents CO_PropertyGrid1 As System.Windows.Forms.PropertyGrid

    Private Sub CO_txtSQLTitle_Enter(ByVal sender As Object, _
    ByVal e As EventArgs) Handles CO_txtSQLTitle.Enter
        Try
            ' The trimmed text is compared with the default, so text the user typed stays. If the
            ' user types exactly the default text, leaves the box and enters it again, that text
            ' is cleared as if it were the placeholder.
            If CO_txtSQLTitle.Text.Trim = CO_txtSQLTitle_Default Then
                CO_txtSQLTitle.Text = ""
                CO_txtSQLTitle.ForeColor = Color.Black
            End If
        Catch ex As Exception
            ErrorCheck(ex, Me, sender.ToString, e.ToString)
        End Try

    End Sub
    Private Sub CO_txtSQLTitle_Leave(ByVal sender As Object, _
    ByVal e As EventArgs) Handles CO_txtSQLTitle.Leave
        Try
            ' Whitespace-only input counts as empty, so "   " is replaced by the default and drawn
            ' in dark gray.
            If CO_txtSQLTitle.Text.Trim = "" Then
                CO_txtSQLTitle.Text = CO_txtSQLTitle_Default
                CO_txtSQLTitle.ForeColor = Color.DarkGray
            End If
            ' Refresh runs whether or not the default was restored, so the grid redraws every time
            ' focus leaves the title box.
            CO_PropertyGrid1.Refresh()
        Catch ex As Exception
            ErrorCheck(ex, Me, sender.ToString, e.ToString)
        End Try

    End Sub
    Private Sub CO_txtTGPEDescription_Enter(ByVal sender As Object, _
    ByVal e As EventArgs) Handles CO_txtTGPEDescription.Enter
        Try
            If CO_txtTGPEDescription.Text.Trim = CO_txtTGPEDescription_Default Then
                CO_txtTGPEDescription.Text = ""
                CO_txtTGPEDescription.ForeColor = Color.Black
            End If
        Catch dx As Exception
            ErrorCheck(dx, Me, sender.ToString, e.ToString)
        End Try

    End Sub
    Private Sub CO_txtTGPEDescription_Leave(ByVal sender As Object, _
    ByVal e As EventArgs) Handles CO_txtTGPEDescription.Leave
        Try
            If CO_txtTGPEDescription.Text.Trim = "" Then
                CO_txtTGPEDescription.Text = CO_txtTGPEDescription_Default
                CO_txtTGPEDescription.ForeColor = Color.DarkGray
            End If
            CO_PropertyGrid1.Refresh()
        Catch dx As Exception
            ErrorCheck(dx, Me, sender.ToString, e.ToString)
        End Try

    End Sub
    Private Sub CO_txtTGPEScript_Enter(ByVal sender As Object, _
    ByVal e As EventArgs) Handles CO_txtTGPEScript.Enter
        Try
            If CO_txtTGPEScript.Text.Trim = CO_txtTGPEScript_Default Then
                CO_txtTGPEScript.Text = ""
                ' Once its placeholder is cleared, the script box uses blue rather than the black
                ' used by the title and description boxes.
                CO_txtTGPEScript.ForeColor = Color.Blue
            End If
        Catch ex As Exception
            ErrorCheck(ex, Me, sender.ToString, e.ToString)
        End Try

    End Sub
    Private Sub CO_txtTGPEScript_Leave(ByVal sender As Object, _
    ByVal e As EventArgs) Handles CO_txtTGPEScript.Leave
        Try
            ' Leaving the script box restores its placeholder but does not refresh the property
            ' grid, unlike the other two boxes.
            If CO_txtTGPEScript.Text.Trim = "" Then
                CO_txtTGPEScript.Text = CO_txtTGPEScript_Default
                CO_txtTGPEScript.ForeColor = Color.DarkGray
            End If
        Catch ex As Exception
            ErrorCheck(ex, Me, sender.ToString, e.ToString)
        End Try

    End Sub
    Private Sub frmSQLObject_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' The status text joins the system database name with the trimmed intercompany ID. If
            ' reading either one throws, control jumps to the Catch, and none of the grid setup or
            ' the reload below runs.
            CO_ToolStripStatusLabel2.Text = "Connected to SQL " + CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase + _
                                        " for Intercompany " + Dynamics.Globals.IntercompanyId.Value.ToString.Trim

            'Security
            CO_dgvExecSecurity.EnableHeadersVisualStyles = False
            ' Anchoring on all four sides makes the grid stretch with its container when the form
            ' is resized.
            CO_dgvExecSecurity.Anchor = AnchorStyles.Top Or _
                AnchorStyles.Bottom Or _
                AnchorStyles.Left Or _
                AnchorStyles.Right
            CO_dgvExecSecurity.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            ' Copying cells to the clipboard always includes the column header text.
            CO_dgvExecSecurity.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            ' The row-paint handler is attached with AddHandler rather than a Handles clause, so
            ' it is active only after Load reaches this line.
            AddHandler CO_dgvExecSecurity.RowPostPaint, AddressOf CO_dgvExecSecurity_RowPostPaint

            ' The property grid is bound here, so the Refresh calls in the Leave handlers redraw
            ' this object.
            CO_PropertyGrid1.SelectedObject = CO_SQLLibAppSet

            ' The reload is the last step, after both grids are configured. An exception in any
            ' earlier step skips it.
            CO_ReloadSPs()
        Catch ex As Exception
            ErrorCheck(ex, Me, sender.ToString, e.ToString)
        End Try

    End Sub

End Class
End Namespace
