' Adds controls to the designer panel and resets it, driven by toolbar clicks. Most toolbar
' buttons call a CO_Add routine with fixed numbers; one calls CO_ArrangeControls and one clears
' the window. CO_AddTextBox builds a panel holding a handle icon, a caption label and a read-only
' text box. It places the panel below the previous one using the shared CO_iLastTop, and hands it
' to the property grid and drag support. ClearElasticWindow empties CO_panelDesigner and sets
' CO_iLastTop back to 5, so the next auto-placed control starts at the top again.
Option Compare Text

Imports System.ComponentModel
Imports System.Data.Odbc
Imports System.Data.SqlClient

Namespace A
Partial Class CO_advTitaniumGP_frmElasticDesigner
    Inherits Form

    Private Sub CO_tsNumericBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsNumericBox.Click
        CO_AddNumericBox(40, 30, 0, 0)
    End Sub

    Private Sub CO_tsCheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsCheckBox.Click
        CO_AddCheckBox(10, 100, 0, 0)
    End Sub

    Private Sub CO_tsPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsPictureBox.Click
        CO_AddPictureBox(0, 0, 0, 0, "")
    End Sub

    Private Sub CO_tsComboBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsComboBox.Click
        CO_AddComboBox(0, 0, 0, 0)
    End Sub

    Private Sub CO_tsComments_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsComments.Click
        CO_AddComments(0, 0, 0, 0)
    End Sub

    Private Sub CO_tsLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsLabel.Click
        CO_AddLabel(5, 5, 0, 0)
    End Sub

    Private Sub CO_tsDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsDate.Click
        CO_AddDate(0, 0, 0, 0)
    End Sub

    Private Sub CO_tsFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsFiles.Click
        CO_AddFiles(0, 0, 0, 0)
    End Sub

    Private Sub CO_tsGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsGrid.Click
        CO_AddGrid(0, 0, 0, 0)
    End Sub

    Private Sub CO_tsLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsLookup.Click
        CO_AddLookup(0, 0, 0, 0)
    End Sub

    Private Sub CO_tsTreeView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsTreeView.Click
        CO_AddTreeView(0, 0, 0, 0)
    End Sub

    Private Sub CO_tsArrangeIcons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsArrangeIcons.Click
        Call CO_ArrangeControls()
    End Sub

    Private Sub CO_tsClearWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsClearWindow.Click
        ' The result is stored as an Integer and compared with DialogResult values. Button2 makes
        ' No the default, so pressing Enter does not clear the window. Chr(13) breaks the prompt
        ' into lines.
        Dim Clear As Integer = MessageBox.Show("This action will remove ALL processing history." + Chr(13) + "Do you want to continue?" + Chr(13) + "all controls will be deleted from the advanced window ", "Clear Elastic Window", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        Select Case Clear
            Case DialogResult.Yes
                Try
                    Call ClearElasticWindow()

                    ' Once the clear succeeds, this selects the tree node whose key is "All
                    ' Modules".
                    CO_tvElasticWindows.SelectedNode = CO_tvElasticWindows.Nodes("All Modules")
                Catch ex As Exception
                    Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Unable to clear the elastic designer window", False, True, "", Color.Red, "")
                End Try
            ' Choosing No leaves the designer unchanged.
            Case DialogResult.No
        End Select
    End Sub

    Private Sub ClearElasticWindow()
        Try
            CO_CheckBox1.Text = ""
            CO_CheckBox1.Visible = False

            CO_CheckBox2.Text = ""
            CO_CheckBox2.Visible = False

            CO_CheckBox3.Text = ""
            CO_CheckBox3.Visible = False

            CO_CheckBox4.Text = ""
            CO_CheckBox4.Visible = False

            CO_CheckBox5.Text = ""
            CO_CheckBox5.Visible = False

            CO_CheckBox6.Text = ""
            CO_CheckBox6.Visible = False

            CO_tabControlDemo.TabPages(0).Text = "Controls"
            CO_tabControlDemo.TabPages(0).ImageKey = ""

            CO_cmbTabImage.SelectedItem = Nothing
            CO_cmbTabImage.SelectedItem = ""

            ' The upper bound is read once before the loop and index 0 is always removed, so every
            ' control goes. With 3 controls, i runs 0 to 2 and takes the first control three
            ' times. Removing at index i would skip controls as the collection shrinks.
            For i = 0 To CO_panelDesigner.Controls.Count - 1
                Dim CO_ctlRemoved As Control = CO_panelDesigner.Controls(0)
                CO_panelDesigner.Controls.RemoveAt(0)
                ' Each removed control is disposed, not just detached from the panel.
                CO_ctlRemoved.Dispose()
            Next

            CO_propGrid.SelectedObject = Nothing
            ' 5 is the same top margin that CO_AddTextBox uses for the first auto-placed panel.
            CO_iLastTop = 5
            CO_tsStatusBar.Text = ""
        Catch ex As Exception
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage("Clear Elastic Window failed: " + ex.Message, "Clear Elastic Window", False, True, "", Color.Red, "")
        End Try
    End Sub

    ''' <summary>
    ''' Passing Left as 0, the default, selects auto placement below the last panel. When Left is 0,
    ''' the Top argument is ignored. A Width or Height of 0 picks a default size. If an exception
    ''' occurs, the panel built so far is still returned.
    ''' </summary>
    Private Function CO_AddTextBox(Optional ByVal Left As Integer = 0, Optional ByVal Top As Integer = 0, Optional ByVal Width As Integer = 0, Optional ByVal Height As Integer = 0) As daltaDex.advPanel
        Dim CO_aPanel As New daltaDex.advPanel
        Dim CO_txtInput As New TextBox
        Dim CO_lblDescription As New Label
        Dim CO_picActionIcon As New PictureBox

        Try
            AddHandler CO_aPanel.MouseDown, AddressOf CO_aPanelBorderDown
            AddHandler CO_aPanel.MouseUp, AddressOf CO_aPanelBorderUp
            AddHandler CO_aPanel.Paint, AddressOf CO_aPanelPaint

            'Get the New Panel and its Name...
            CO_aPanel.ControlType = P_CH_advTextBox
            ' advName and FieldName come from two calls to CO_GetNewPanelName, the second passing
            ' the control type. The caption label shows FieldName.
            CO_aPanel.advName = CO_GetNewPanelName()
            CO_aPanel.FieldName = CO_GetNewPanelName(CO_aPanel.ControlType)
            CO_aPanel.DefaultValue = ""
            CO_aPanel.DataType = P_CH_advTextBox
            CO_aPanel.Casing = ""
            CO_aPanel.MaxLength = 30
            CO_aPanel.DisplayOnly = False

            ' LocationReset records whether this panel was auto-placed (Left = 0) or given an
            ' explicit position.
            If Left = 0 Then
                CO_aPanel.LocationReset = True
            Else
                CO_aPanel.LocationReset = False
            End If

            If Width = 0 Then
                ' A zero width makes the panel span the designer, minus a 5 pixel margin.
                CO_aPanel.Width = CO_panelDesigner.Width - 5
            Else
                CO_aPanel.Width = Width
            End If

            If Height = 0 Then
                CO_aPanel.Height = 40
            Else
                CO_aPanel.Height = Height
            End If

            ' Example: Left, Top, Width and Height all 0 with CO_iLastTop = 5 give Top 5, Left 5
            ' and Height 40. The line that advances CO_iLastTop then sets it to 5 + 40 + 5 = 50
            ' for the next panel.
            If Left = 0 Then
                CO_aPanel.Top = CO_iLastTop
                CO_aPanel.Left = 5
            Else
                CO_aPanel.Top = Top
                CO_aPanel.Left = Left
            End If

            ' Explicit positions are clamped to a 5 pixel minimum. For example, Left 2 and Top -10
            ' become Left 5 and Top 5.
            If CO_aPanel.Top < 5 Then
                CO_aPanel.Top = 5
            End If

            If CO_aPanel.Left < 5 Then
                CO_aPanel.Left = 5
            End If

            'Give the Panel Edit handles to give sizing accessiblity.
            CO_picActionIcon.Image = My.Resources.edHandler
            CO_picActionIcon.Width = 5
            CO_picActionIcon.Height = 5
            CO_picActionIcon.Left = 1
            CO_picActionIcon.Top = 1
            CO_picActionIcon.Enabled = False
            CO_aPanel.Controls.Add(CO_picActionIcon)

            'Build the label
            CO_lblDescription.Text = CO_aPanel.FieldName
            CO_lblDescription.TextAlign = ContentAlignment.MiddleRight
            CO_lblDescription.Width = 100
            CO_lblDescription.Top = 2
            CO_lblDescription.Left = 10
            CO_lblDescription.Height = 24
            CO_lblDescription.Enabled = False
            CO_lblDescription.Name = "label"
            CO_aPanel.Controls.Add(CO_lblDescription)

            'Build the Input Area..
            CO_txtInput.Top = 22
            CO_txtInput.Left = 2
            ' The text box is 10 pixels narrower than the panel. The right anchor below makes it
            ' stretch when the panel is resized.
            CO_txtInput.Width = CO_aPanel.Width - 10
            CO_txtInput.Enabled = False
            CO_txtInput.Name = "textcontrol"
            ' A default value made only of spaces shows as empty text. Otherwise the default is
            ' shown untrimmed.
            CO_txtInput.Text = (If(CO_aPanel.DefaultValue.Trim = "", "", CO_aPanel.DefaultValue))
            CO_txtInput.Anchor = AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Right
            CO_aPanel.Controls.Add(CO_txtInput)

            ' CO_iLastTop advances by the panel height plus a 5 pixel gap, even when the panel was
            ' given an explicit position.
            CO_iLastTop = CO_iLastTop + CO_aPanel.Height + 5
            ' The text box is both disabled and read-only, so it shows the field's look without
            ' accepting input.
            CO_txtInput.ReadOnly = True

            'Add the panel...
            CO_panelDesigner.Controls.Add(CO_aPanel)
            ' The panel is added to the designer first, then shown in the property box and made
            ' draggable.
            Call ShowPropertiesBox(CO_aPanel)
            Call CO_MakeDraggable(CO_aPanel)

            Return CO_aPanel
        Catch ex As Exception
            Return CO_aPanel
        End Try
    End Function
End Class
End Namespace
