' Handles the control desk's navigation buttons, most of which switch the form to one content
' panel. A panel switch always runs the same steps: call CO_PanelsOff, make one panel visible, set
' the window caption, then raise CO_lblVersion. Before switching, several handlers read shared
' flags on CO_advTitaniumGP_TitaniumGP (edition, per-feature and enable flags) and the form's
' CO_IsSysAdmin, and may show a CO_advMessage dialog instead. Other handlers open a separate form
' rather than a panel. Each handler has an empty Catch, so any exception ends it with no message
' and leaves the form as it was at that point.
Imports Microsoft.Dexterity.Applications
Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region " >>>>>>>>>>>>>>> CO_btnTheButton_Click "
    ''' <summary>
    ''' Does the same steps as the public CO_ShowTheButton, so a change to this panel's setup
    ''' belongs in both places.
    ''' </summary>
    Private Sub CO_btnTheButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnTheButton.Click
        Try
            ' CO_PanelsOff runs before the target panel's Visible is set, so whatever it changes
            ' is done before the chosen panel is turned on.
            CO_PanelsOff()

            CO_pnltheButton.Visible = CO_advTitaniumGP_TitaniumGP.CO_True

            Me.Text = "*The Button"

            ' The version label is raised in z-order after each switch so it stays drawn above
            ' whichever panel was just made visible.
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_btnTGPValidate_Click "
    ''' <summary>
    ''' When CO_EnabledValidate equals CO_False, the PRO notice is shown and the Sub exits before
    ''' CO_PanelsOff, so the panel already on screen stays as it was.
    ''' </summary>
    Private Sub CO_btnTGPValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnTGPValidate.Click
        Try
            If CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate = CO_advTitaniumGP_TitaniumGP.CO_False Then
                ' Color is a structure, so this local holds its default value when passed to
                ' CO_advMessage; the Boolean result is kept in a local and not read afterwards.
                Dim lblmensaje As Color
                Dim messageresult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Optimización de SQL (Versión PRO)", _
                                    "Esta funcionalidad está disponible en las versiones PRO  " & vbNewLine & vbNewLine & _
                                    "En la versión PRO podrá crear tablas temporales de SQL a partir de cualquier tabla de GP. " & vbNewLine & _
                                    "", _
                                    CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                    "", lblmensaje, CO_advTitaniumGP_TitaniumGP.CO_Null)
                Exit Sub
            End If
            CO_PanelsOff()
            CO_pnlValidate.Visible = CO_advTitaniumGP_TitaniumGP.CO_True

            Me.Text = "Titanium GP - Validate"

            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region " >>>>>>>>>>>>>>> CO_btnTGPUpdate_Click "
    ''' <summary>
    ''' The updates panel is shown first, and the version check runs only when CO_CheckedVersions
    ''' equals CO_True; otherwise the panel appears with nothing re-queried.
    ''' </summary>
    Private Sub CO_btnTGPUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnTGPUpdate.Click
        Try
            CO_PanelsOff()
            CO_pnlCheckUpdates.Visible = CO_advTitaniumGP_TitaniumGP.CO_True
            Me.Text = "Titanium GP Updates"
            If CO_CheckedVersions = CO_advTitaniumGP_TitaniumGP.CO_True Then
                CO_CheckTGPVersions()
            End If
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
#End Region
    
#Region " >>>>>>>>>>>>>>> CO_btnPartner_Click "
    ''' <summary>
    ''' The Handles clause ties this method to CO_btnFileAttachments.Click, so it shows the file
    ''' attachments panel whatever the method is called.
    ''' </summary>
    Private Sub CO_btnPartner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnFileAttachments.Click
        Try
            CO_PanelsOff()
            CO_pnlFileAttachments.Visible = CO_advTitaniumGP_TitaniumGP.CO_True

            Me.Text = "File Attachments"

            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region " >>>>>>>>>>>>>>> CO_btnTGPExecute_Click "
    ''' <summary>
    ''' Two gates: CO_EnabledExecute equal to CO_False gives the PRO notice; otherwise the window
    ''' opens only when CO_FreeVersion equals CO_True, and any other value makes the click do
    ''' nothing.
    ''' </summary>
    Private Sub CO_btnTGPExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnTGPExecute.Click
        Dim CO_frmSQLExecute As CO_advTitaniumGP_frmSQLExecute
        Try
            If CO_advTitaniumGP_TitaniumGP.CO_EnabledExecute = CO_advTitaniumGP_TitaniumGP.CO_False Then
                Dim lblMessage As Color
                Dim messageResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("SQL Script Execute ®", _
                                        "Esta funcionalidad está disponible en las versiones PRO  " & vbNewLine & vbNewLine & _
                                        "En la versión PRO: " & vbNewLine & _
                                        "→ Podrá crear Script SQL y ejecutarlos en GP." & vbNewLine & _
                                        "", _
                                       CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                       "", lblMessage, CO_advTitaniumGP_TitaniumGP.CO_Null)
            Else
                If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = CO_advTitaniumGP_TitaniumGP.CO_True Then
                    ' A new window is created on every click and the local is its only reference
                    ' here, so three clicks open three independent windows.
                    CO_frmSQLExecute = New CO_advTitaniumGP_frmSQLExecute
                    CO_frmSQLExecute.Show()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_btnSQLLibrary_Click "
    Private Sub CO_btnSQLLibrary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSQLLibrary.Click
        Dim CO_frmSQL As CO_advTitaniumGP_frmSQLLibrary
        Try
            ' Same edition gate as the execute button but with no enable-flag check: the library
            ' window opens only when CO_FreeVersion equals CO_True.
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = CO_advTitaniumGP_TitaniumGP.CO_True Then
                CO_frmSQL = New CO_advTitaniumGP_frmSQLLibrary
                CO_frmSQL.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_btnElasticDesigner_Click "
    Private Sub CO_btnElasticDesigner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnElasticDesigner.Click
        Dim CO_frmSQL As CO_advTitaniumGP_frmElasticDesigner
        Try
            ' Follows the same pattern as the SQL library button; the local is named CO_frmSQL but
            ' holds the elastic designer form.
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = CO_advTitaniumGP_TitaniumGP.CO_True Then
                CO_frmSQL = New CO_advTitaniumGP_frmElasticDesigner
                CO_frmSQL.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_btnScreenShoots_Click "
    Private Sub CO_btnScreenShoots_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnScreenshots.Click
        Dim CO_frmSQL As CO_advTitaniumGP_frmScreenShots
        Try
            ' Same edition gate as the other form-opening buttons; a new screenshots window opens
            ' per click.
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = CO_advTitaniumGP_TitaniumGP.CO_True Then
                CO_frmSQL = New CO_advTitaniumGP_frmScreenShots
                CO_frmSQL.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_btnTGPRemember_Click "
    ''' <summary>
    ''' The checks run in a fixed order: edition, then the feature flag, then CO_IsSysAdmin. The
    ''' panel is shown only when all three differ from CO_True, and reordering them changes which
    ''' message a user sees.
    ''' </summary>
    Private Sub CO_btnTGPRemember_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnTGPRemember.Click
        Try
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = CO_advTitaniumGP_TitaniumGP.CO_True Then
                Dim lblMessage As Color
                Dim messageResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP Remember", _
                                        "Esta funcionalidad está disponible en las versiones PRO  " & vbNewLine & vbNewLine & _
                                        "", _
                                        CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                        "", lblMessage, CO_advTitaniumGP_TitaniumGP.CO_Null)

            Else
                ' Reached only when CO_FreeVersion is not CO_True; a CO_True feature flag shows
                ' the availability notice and stops here.
                If CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemember = CO_advTitaniumGP_TitaniumGP.CO_True Then
                    Dim lblMessage As Color
                    Dim messageResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP Remember", _
                                            "TitaniumGP will be available with the first full version of TitaniumGP.  " & vbNewLine & vbNewLine & _
                                            "", _
                                            CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                            "", lblMessage, CO_advTitaniumGP_TitaniumGP.CO_Null)
                Else
                    ' With CO_IsSysAdmin equal to CO_True the disabled notice is shown and the
                    ' panel stays hidden; only the remaining case switches panels.
                    If CO_IsSysAdmin = CO_advTitaniumGP_TitaniumGP.CO_True Then
                        Dim lblMessage As Color
                        Dim messageResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("This Feature is disabled", _
                                            "advTitaniumGP - Remember  " & vbNewLine & vbNewLine & _
                                            "For security reasons, this feature is available only by request to  " & vbNewLine & _
                                            "the dealer or TitaniumGP partner", _
                                            CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                            "", lblMessage, CO_advTitaniumGP_TitaniumGP.CO_Null)
                    Else
                        CO_PanelsOff()
                        CO_pnlRemember.Visible = CO_advTitaniumGP_TitaniumGP.CO_True

                        ' The caption set here reads "Track" even though the branch shows
                        ' CO_pnlRemember.
                        Me.Text = "Titanium GP Track"

                        CO_lblVersion.BringToFront()

                    End If


                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_btnPurchase_Click "
    ''' <summary>
    ''' One registration form is shared through CO_fRegistration on CO_advTitaniumGP_TitaniumGP, so
    ''' a window still open is reused instead of duplicated.
    ''' </summary>
    Private Sub CO_btnPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnPurchase.Click
        Try
            ' The Nothing test must come before the IsDisposed test, since reading IsDisposed on
            ' Nothing would throw and the empty Catch would leave the form unopened.
            If CO_advTitaniumGP_TitaniumGP.CO_fRegistration Is Nothing Then
                CO_advTitaniumGP_TitaniumGP.CO_fRegistration = New CO_advTitaniumGP_frmRegistration
            End If
            ' A registration form that was closed is disposed, and showing it again would fail, so
            ' a fresh instance replaces it.
            If CO_advTitaniumGP_TitaniumGP.CO_fRegistration.IsDisposed = True Then
                CO_advTitaniumGP_TitaniumGP.CO_fRegistration = New CO_advTitaniumGP_frmRegistration
            End If
            ' CO_StartingPoint is reassigned from CO_StartUp on every click, including when an
            ' existing window is reused.
            CO_advTitaniumGP_TitaniumGP.CO_fRegistration.CO_StartingPoint = CO_advTitaniumGP_TitaniumGP.CO_StartUp
            CO_advTitaniumGP_TitaniumGP.CO_fRegistration.Show()
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region " >>>>>>>>>>>>>>> CO_btnContactUs_Click "
    ''' <summary>
    ''' Matches the public CO_ShowFeedback, which reaches the same panel from outside this form.
    ''' </summary>
    Private Sub CO_btnContactUs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnContactUs.Click
        Try
            CO_PanelsOff()
            CO_pnlContactUs.Visible = CO_advTitaniumGP_TitaniumGP.CO_True

            Me.Text = "Contact Us"

            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_btnTGPRemoteControl_Click "
    ''' <summary>
    ''' Same gate shape as validate: CO_EnabledRemoteControl equal to CO_False shows the PRO notice
    ''' and exits before any panel change.
    ''' </summary>
    Private Sub CO_btnTGPRemoteControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnTGPRemoteControl.Click
        Try
            If CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl = CO_advTitaniumGP_TitaniumGP.CO_False Then
                Dim lblmensaje As Color
                Dim messageresult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Remote Control ® (Versión PRO)", _
                                    "Esta funcionalidad está disponible en las versiones PRO  " & vbNewLine & vbNewLine & _
                                    "Esto permite conectar remotamente a clientes o a equipos que estén detrás  " & vbNewLine & _
                                    "de un firewall. Asistir a usuarios donde quiera que esté.  " & vbNewLine & _
                                    "" & vbNewLine & _
                                    "", _
                                    CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                    "", lblmensaje, CO_advTitaniumGP_TitaniumGP.CO_Null)
                Exit Sub
            End If
            CO_PanelsOff()
            CO_pnlRemoteControl.Visible = CO_advTitaniumGP_TitaniumGP.CO_True

            Me.Text = "Titanium GP - Remote Control"

            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region " >>>>>>>>>>>>>>> CO_ShowTheButton "
    ''' <summary>
    ''' Public entry so other code can bring up the same panel as CO_btnTheButton without raising a
    ''' click.
    ''' </summary>
    Public Sub CO_ShowTheButton()
        Try
            CO_PanelsOff()
            CO_pnltheButton.Visible = CO_advTitaniumGP_TitaniumGP.CO_True
            Me.Text = "*The Button"
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_ShowFeedback "
    ''' <summary>
    ''' Public route to the contact panel, doing the same steps as CO_btnContactUs_Click.
    ''' </summary>
    Public Sub CO_ShowFeedback()
        Try
            CO_PanelsOff()
            CO_pnlContactUs.Visible = CO_advTitaniumGP_TitaniumGP.CO_True
            Me.Text = "Contact Us"
            CO_lblVersion.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " >>>>>>>>>>>>>>> CO_ShowFormConfig "
    ''' <summary>
    ''' e is a node tag to select in the forms tree; the default empty string selects only nodes
    ''' whose tag trims to empty.
    ''' </summary>
    Public Sub CO_ShowFormConfig(Optional e As String = "")
        ' FormConfiguration
        Try
            CO_PanelsOff()
            CO_pnlForms.Visible = CO_advTitaniumGP_TitaniumGP.CO_True
            Me.Text = "Forms Configuration"
            CO_lblVersion.BringToFront()
            'Select the node
            For Each CO_tvFormCi In CO_tvFormConfig.Nodes
                For Each CO_tvFormWin In CO_tvFormCi.Nodes
                    ' Both sides are trimmed, so " ABC " matches "ABC". The loop does not stop on
                    ' a match, so if two children share a tag the later one ends up selected. A
                    ' child whose Tag is Nothing makes ToString throw, which the Catch absorbs, so
                    ' the search stops there and Focus is skipped.
                    If CO_tvFormWin.tag.ToString().Trim() = e.Trim() Then
                        CO_tvFormConfig.SelectedNode = CO_tvFormWin
                    End If
                Next
            Next
            ' Focus is set after the loops so the selected node is highlighted as the active
            ' control.
            CO_tvFormConfig.Focus()
        Catch ex As Exception

        End Try
    End Sub
#End Region


#Region " >>>>>>>>>>>>>>> CO_btnPasswordReset_Click "
    Private Sub CO_btnPasswordReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnPasswordReset.Click
        Try
            ' The company id comes from the running Dynamics GP session through the Dexterity
            ' globals. When it is 2, a message is shown and the Sub exits before any feature flag
            ' is read.
            If Dynamics.Globals.CompanyId.Value = 2 Then
                Dim lblMessage As Color
                Dim messageResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Password Reset", _
                                        "This feature is not available to remote with your login." & vbNewLine & _
                                        "Please login with your Domain User account to make the reset", _
                                        CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                        "", lblMessage, CO_advTitaniumGP_TitaniumGP.CO_Null)
                Exit Sub

            End If
            ' As with Remember, a CO_True feature flag shows an availability notice instead of the
            ' panel.
            If CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset = CO_advTitaniumGP_TitaniumGP.CO_True Then
                Dim lblMessage As Color
                Dim messageResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Password Reset", _
                                        "Password Reset will be available with the final release of TitaniumGP.  " & vbNewLine & vbNewLine & _
                                        "", _
                                        CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                        "", lblMessage, CO_advTitaniumGP_TitaniumGP.CO_Null)
            Else
                ' A CO_IsSysAdmin value of CO_True shows the disabled notice, whose body text
                ' names Remember. Only when neither this nor the feature flag is CO_True does the
                ' password reset panel appear.
                If CO_IsSysAdmin = CO_advTitaniumGP_TitaniumGP.CO_True Then
                    Dim lblMessage As Color
                    Dim messageResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("This Feature is disabled", _
                                        "advTitaniumGP - Remember  " & vbNewLine & vbNewLine & _
                                        "For security reasons, this feature is available only by request to  " & vbNewLine & _
                                        "the dealer or TitaniumGP partner", _
                                        CO_advTitaniumGP_TitaniumGP.CO_True, CO_advTitaniumGP_TitaniumGP.CO_True, _
                                        "", lblMessage, CO_advTitaniumGP_TitaniumGP.CO_Null)
                Else
                    CO_PanelsOff()
                    CO_pnlPasswordReset.Visible = CO_advTitaniumGP_TitaniumGP.CO_True
                    Me.Text = "Titanium GP Password Reset"
                    CO_lblVersion.BringToFront()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region


End Class
End Namespace
