' Handles the elastic form's window events and its settings menu. Losing focus in any of three
' ways writes the record identified by the six key fields back through CO_UpdateRecord. Resizing
' keeps the specs list fitted to the form. The menu and buttons open the details, data-grid and
' configuration windows. They also save the position and auto-load settings per screen and per
' user. Errors from resizing collect in CO_ElasticErrorMessages, and CO_ElasticMessages_Show shows
' them, logs them and resets the settings button colour.
Imports System.Data.SqlClient
Imports System.Resources
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' Leave, Deactivate and LostFocus all make the same call, so one switch away from the form can
    ''' write the record more than once.
    ''' </summary>
    Private Sub CO_frmElastic_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        CO_advTitaniumGP_tgpElasticWindows.CO_UpdateRecord(Me, CO_Key1, CO_Key2, CO_Key3, CO_Key4, CO_Key5, CO_Key6)
    End Sub

    Private Sub CO_frmElastic_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        CO_advTitaniumGP_tgpElasticWindows.CO_UpdateRecord(Me, CO_Key1, CO_Key2, CO_Key3, CO_Key4, CO_Key5, CO_Key6)
    End Sub

    Private Sub CO_frmElastic_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        CO_advTitaniumGP_tgpElasticWindows.CO_UpdateRecord(Me, CO_Key1, CO_Key2, CO_Key3, CO_Key4, CO_Key5, CO_Key6)
    End Sub

    Private Sub CO_frmElastic_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' A disconnected form is held in the Normal state, so any minimize or maximize is
            ' undone at once.
            If CO_ElasticDisconnected = True Then
                If Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Maximized Then
                    Me.WindowState = FormWindowState.Normal
                End If
            Else
                ' The list stretches to 10 pixels short of the form's right edge, and its first
                ' column is 10 pixels narrower again. For example, with a form width of 400 and a
                ' list Left of 20, the list is 370 wide and the column is 360.
                CO_lstSpecs.Width = Me.Width - CO_lstSpecs.Left - 10
                ' A small form can give a zero or negative width, so the column is only resized
                ' when the list has room and has at least one column.
                If CO_lstSpecs.Width > 0 Then
                    If CO_lstSpecs.Columns.Count > 0 Then
                        CO_lstSpecs.Columns.Item(0).Width = CO_lstSpecs.Width - 10
                    End If
                End If
            End If
        Catch ex As Exception
            ' The error is added to the running message text rather than shown at once, and
            ' CO_ElasticMenu_Adjust is then called so the menu can reflect it.
            CO_ElasticErrorMessages &= vbNewLine & ex.Message & "."
            CO_ElasticMenu_Adjust()
        End Try
    End Sub

    Private Sub CO_ElasticMenu_Details(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnDetails.Click
        Dim CO_advTitaniumGP_frmProperties1 As CO_advTitaniumGP_frmProperties

        CO_advTitaniumGP_frmProperties1 = New CO_advTitaniumGP_frmProperties

        Try
            CO_advTitaniumGP_frmProperties1.CO_SQLObjectName = CO_SQLObjectName
            CO_advTitaniumGP_frmProperties1.CO_SQLObjectKeys = CO_SQLObjectKeys
            CO_advTitaniumGP_frmProperties1.CO_SQLObjectType = CO_SQLObjectType

            With CO_advTitaniumGP_frmProperties1
                ' All six keys are always joined with semicolons, even empty ones, so each value
                ' keeps its position. For example, keys "A" and "B" with four empty keys give
                ' "A;B;;;;".
                .CO_SQLObjectVals = CO_Key1 & ";" & CO_Key2 & ";" & CO_Key3 & ";" & CO_Key4 & ";" & CO_Key5 & ";" & CO_Key6
            End With

            CO_advTitaniumGP_frmProperties1.CO_ElasticName = CO_ElasticName

            ' The current form and line are looked up by the screen title, which is also passed on
            ' as the window title and the displayed form name.
            CO_advTitaniumGP_frmProperties1.CO_currForm = CO_advTitaniumGP_tgpFunctions.CO_GetCurrentForm(CO_pScreenTitle)
            CO_advTitaniumGP_frmProperties1.CO_currLine = CO_advTitaniumGP_tgpFunctions.CO_GetCurrentLine(CO_pScreenTitle)
            CO_advTitaniumGP_frmProperties1.CO_WindowTitle = CO_pScreenTitle
            CO_advTitaniumGP_frmProperties1.CO_txtPropFormName.Text = CO_pScreenTitle

            CO_advTitaniumGP_frmProperties1.Show()
        Catch ex As Exception
            Dim CO_DefaultColor As System.Drawing.Color
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("The data is not available for editing." & vbNewLine & ex.Message, "Configure", 100, 80, "", CO_DefaultColor, "")
        End Try
    End Sub

    Private Sub CO_ElasticMenu_ElasticData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnGrid.Click
        Dim CO_advTitaniumGP_frmElasticGrid1 As CO_advTitaniumGP_frmElasticGrid

        Try
            CO_advTitaniumGP_frmElasticGrid1 = New CO_advTitaniumGP_frmElasticGrid

            If CO_InSystemDB = True Then
                ' A table in the system database is qualified as database..table, so the grid
                ' queries it by that full name.
                CO_advTitaniumGP_frmElasticGrid1.CO_GPTable1 = CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".." & CO_GPTable1
            Else
                CO_advTitaniumGP_frmElasticGrid1.CO_GPTable1 = CO_GPTable1
            End If

            CO_advTitaniumGP_frmElasticGrid1.CO_InSystemDB = CO_InSystemDB
            ' The table name comes from the control named DFCO_txt0 on the selected tab. If there
            ' is no such control or no selected tab, the exception is caught and the grid is not
            ' shown.
            CO_advTitaniumGP_frmElasticGrid1.CO_EWTable = CO_advTabControl.SelectedTab.Controls("DFCO_txt0").Text

            CO_advTitaniumGP_frmElasticGrid1.Show()
        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    Private Sub CO_ElasticMenu_ElasticPosition(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CO_sSaveResult As String

        Try
            ' Each call toggles KeyPreview. The position is saved only when this turns it on, and
            ' turning it off saves nothing.
            Me.KeyPreview = Not Me.KeyPreview

            If Me.KeyPreview = True Then
                If CO_advTitaniumGP_TitaniumGP.CO_HasRibbon = True Then
                    ' The position is stored as "left,top,width,height", for example
                    ' "5,10,300,200", under the ELASTIC key for this screen and user. The two
                    ' branches differ only in the final flag, which follows CO_HasRibbon.
                    CO_sSaveResult = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("ELASTIC", CO_pScreenTitle, Dynamics.Globals.UserId.Value.ToString, CO_AdjLeft.ToString & "," & CO_AdjTop.ToString & "," & CO_AdjWidth.ToString & "," & CO_AdjHeight.ToString, True)
                Else
                    CO_sSaveResult = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("ELASTIC", CO_pScreenTitle, Dynamics.Globals.UserId.Value.ToString, CO_AdjLeft.ToString & "," & CO_AdjTop.ToString & "," & CO_AdjWidth.ToString & "," & CO_AdjHeight.ToString, False)
                End If
            End If

        Catch ex As Exception
            Dim CO_DefaultColor As System.Drawing.Color
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("The position was not saved." & vbNewLine & ex.Message, "Configure", 100, 80, "", CO_DefaultColor, "")
        End Try
    End Sub

    Private Sub CO_ElasticMenu_AutoLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CO_ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Dim CO_TSMI1 As Object

        Try
            ' The stored "ON" or "OFF" is the new state; the flag is flipped only once it is saved.
            Dim CO_sSaveResult As String
            CO_sSaveResult = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("ELASTICLOAD", CO_pScreenTitle, Dynamics.Globals.UserId.Value.ToString, IIf(CO_AutoLoad = True, "OFF", "ON"), True)

            CO_AutoLoad = Not CO_AutoLoad

            ' Only ToolStripMenuItem entries are checked, so separators and other item types fall
            ' into the empty branch. The first item whose text contains "Auto-" is relabelled to
            ' offer the opposite of the new state, and the loop then stops.
            For Each CO_TSMI1 In CO_ElasticMenu.Items
                If Not CO_TSMI1.GetType Is GetType(ToolStripMenuItem) Then
                Else
                    CO_ToolStripMenuItem1 = CO_TSMI1
                    If CO_ToolStripMenuItem1.Text.Contains("Auto-") Then
                        If CO_AutoLoad = True Then
                            CO_ToolStripMenuItem1.Text = "Auto-Unload"
                        Else
                            CO_ToolStripMenuItem1.Text = "Auto-Load"
                        End If
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            Dim CO_DefaultColor As System.Drawing.Color
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("The auto-load setting was not saved." & vbNewLine & ex.Message, "Configure", 100, 80, "", CO_DefaultColor, "")
        End Try
    End Sub

    Private Sub CO_pSettings_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_pSettings.MouseDown
        Try
            ' The menu opens at the click point, relative to the settings control that received
            ' the mouse press.
            CO_ElasticMenu.Show(sender, e.Location)
        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    Private Sub CO_pSettings_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_pSettings.MouseHover
        Me.toolTip.IsBalloon = True
    End Sub

    Private Sub CO_LinkVelveTia_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_LinkVelveTia.MouseHover
        Me.toolTip.IsBalloon = True
    End Sub

    Private Sub CO_btnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnConfig.Click

        Try
            ' One configuration window is shared. A new one is made only when none exists yet or
            ' the old one has been disposed.
            If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.IsDisposed = True Then
                CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
            End If

            ' The window is shown, brought to the front and focused before the configuration for
            ' this screen is loaded into it.
            CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.Show()
            CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.BringToFront()
            CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.Focus()

            CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.CO_ShowFormConfig(CO_pScreenTitle)
        Catch ex As Exception
            Err.Clear()
        End Try
    End Sub

    Private Sub CO_ElasticMessages_Show(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim CO_Response1 As Boolean
        Dim CO_sMessage As String
        Dim CO_sHeader As String

        ' A blank or whitespace-only error text counts as no errors. In that case the message
        ' reads "Release" with a green colour, and otherwise it lists the errors in red. The
        ' header is the same either way.
        If Not CO_ElasticErrorMessages.Trim = "" Then
            CO_sMessage = CO_ElasticErrorMessages
        Else
            CO_sMessage = "Release"
        End If
        CO_sHeader = "It is ready for form release."

        CO_Response1 = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sMessage, CO_sHeader, 320, 200, "", If(CO_ElasticErrorMessages.Trim = "", Color.LimeGreen, Color.Red), "")

        ' The error text is logged even when it is blank, and the settings button then goes back
        ' to the normal ButtonFace colour.
        CO_advTitaniumGP_TitaniumGP.CO_advLogging("", "", "", CO_ElasticErrorMessages)

        Me.CO_pSettings.BackColor = System.Drawing.SystemColors.ButtonFace
    End Sub

End Class
End Namespace
