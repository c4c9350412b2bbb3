' Partial form code that switches an elastic window between docked and detached states and handles
' drag events and the link label over its tab control. The state is read from FormBorderStyle:
' None means detached, and any other style is treated as docked. CO_ElasticDisconnected, the
' taskbar entry, CO_tmrWindows and the disconnect button image are all kept in step with that
' border. Each handler catches its own exceptions, appends the message to CO_ElasticErrorMessages
' and then calls CO_ElasticMenu_Adjust. CO_IsOnTop counts the visible, titled windows that lie
' above a handle in the order CO_GetNextWindow walks.
Namespace A
Partial Class CO_advTitaniumGP_frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' A drag leaving the tab control stops the window timer and forces the form visible with a
    ''' sizable border, so the form stays on screen during tab dragging.
    ''' </summary>
    Private Sub CO_advTabControl_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_advTabControl.DragLeave
        Try
            CO_tmrWindows.Enabled = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.Visible = True

        Catch ex As Exception
            CO_ElasticErrorMessages += vbCrLf & "ERROR Activate: " & ex.Message & vbCrLf
            CO_ElasticMenu_Adjust()
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as DragLeave on every DragOver event, so the form keeps its sizable border
    ''' while a drag passes over the tabs.
    ''' </summary>
    Private Sub CO_advTabControl_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles CO_advTabControl.DragOver
        Try
            CO_tmrWindows.Enabled = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.Visible = True

        Catch ex As Exception
            CO_ElasticErrorMessages += vbCrLf & "ERROR DragOver: " & ex.Message & vbCrLf
            CO_ElasticMenu_Adjust()
        End Try
    End Sub

    Private Sub CO_pDisconnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_pDisconnect.Click
        'Elastic window: If window is disconnected, reconnect it and vice versa 
        Try
            ' The flag stays True only while the reconnect or disconnect call runs. It is reset
            ' after either branch and also in the Catch block, so a failed toggle does not leave
            ' it set.
            CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = True

            ' A borderless form is the detached state, so this branch docks the window again.
            If (FormBorderStyle = Windows.Forms.FormBorderStyle.None) Then

                CO_lElasticStatus.Text = ""
                CO_btnConfig.Visible = True
                CO_btnDetails.Visible = True
                CO_btnGrid.Visible = True
                CO_btnEdit.Visible = True
                CO_btnDelete.Visible = True
                CO_lstSpecs.Visible = True
                CO_advTabControl.Top = 0
                Dim ElasticSQL As String
                ' The prefix "No disponible " is removed from the title, and the remaining text is
                ' the key passed to CO_ReconnectWindow.
                ElasticSQL = Replace(Me.Text, "No disponible ", "")
                CO_advTitaniumGP_tgpElasticWindows.CO_ReconnectWindow(ElasticSQL, CType(Me, CO_advTitaniumGP_frmElastic))
                CO_ElasticDisconnected = False
                Me.ShowInTaskbar = False
                ' While docked, the window timer runs every 800 ms. The detach branch stops it.
                CO_tmrWindows.Interval = 800
                CO_tmrWindows.Enabled = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable

                ' The tab control keeps 200 pixels of the form's height free. A 700-pixel form
                ' gives a tab height of 500.
                CO_advTabControl.Height = Me.Height - 200

                Me.Visible = True
                CO_pDisconnect.Image = My.Resources.Field_Expansion
            Else

                CO_lElasticStatus.Text = "TitaniumGP Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
                Dim ElasticSQL As String
                ElasticSQL = Replace(Me.Text, "No disponible ", "")
                CO_advTitaniumGP_tgpElasticWindows.CO_DisconnectWindow(ElasticSQL, CType(Me, CO_advTitaniumGP_frmElastic))

                CO_btnConfig.Visible = True
                CO_btnDetails.Visible = True
                CO_btnGrid.Visible = True
                CO_btnEdit.Visible = True
                CO_btnDelete.Visible = True
                CO_lstSpecs.Visible = True

                ' The form grows by 70 pixels before the tab height is derived. For example, 600
                ' becomes 670, and the tabs get 470.
                Me.Height += 70

                CO_advTabControl.Top = 0
                CO_advTabControl.Height = Me.Height - 200

                CO_ElasticDisconnected = True
                Me.ShowInTaskbar = True
                CO_tmrWindows.Enabled = False
                ' Removing the border marks the window as detached for the next click.
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Me.Icon = My.Resources.TGP24x24
                ' A detached window always gets a fixed width of 1220 pixels, whatever its
                ' previous width was.
                Me.Width = 1220

                Me.Visible = True

                CO_pDisconnect.Image = My.Resources.Field_Reconnect
            End If
            CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = False

            CO_pDisconnect.Visible = True

        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = False
            CO_ElasticErrorMessages += vbCrLf & "ERROR Disconnect: " & ex.Message & vbCrLf
            CO_ElasticMenu_Adjust()
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same toggle as CO_pDisconnect_Click but leaves the icon, width and button
    ''' visibility unchanged. It has no Handles clause, so it runs only when it is called directly.
    ''' </summary>
    Private Sub CO_pDisconnect_Click_Original(ByVal sender As Object, ByVal e As System.EventArgs)
        'Elastic window: If window is disconnected, reconnect it and vice versa 
        Try
            CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = True

            If (FormBorderStyle = Windows.Forms.FormBorderStyle.None) Then

                CO_lElasticStatus.Text = ""
                CO_btnConfig.Visible = True
                CO_btnDetails.Visible = True
                CO_btnGrid.Visible = True
                CO_btnEdit.Visible = True
                CO_btnDelete.Visible = True
                CO_lstSpecs.Visible = True
                CO_advTabControl.Top = 0
                Dim ElasticSQL As String
                ElasticSQL = Replace(Me.Text, "No disponible ", "")
                CO_advTitaniumGP_tgpElasticWindows.CO_ReconnectWindow(ElasticSQL, CType(Me, CO_advTitaniumGP_frmElastic))
                CO_ElasticDisconnected = False
                Me.ShowInTaskbar = False
                CO_tmrWindows.Interval = 800
                CO_tmrWindows.Enabled = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable

                CO_advTabControl.Height = Me.Height - 200

                Me.Visible = True
                CO_pDisconnect.Image = My.Resources.Field_Expansion
            Else

                CO_lElasticStatus.Text = "TitaniumGP Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString()
                Dim ElasticSQL As String
                ElasticSQL = Replace(Me.Text, "No disponible ", "")
                CO_advTitaniumGP_tgpElasticWindows.CO_DisconnectWindow(ElasticSQL, CType(Me, CO_advTitaniumGP_frmElastic))

                CO_btnConfig.Visible = True
                CO_btnDetails.Visible = True
                CO_btnGrid.Visible = True
                CO_btnEdit.Visible = True
                CO_btnDelete.Visible = True
                CO_lstSpecs.Visible = True

                Me.Height += 70

                CO_advTabControl.Top = 0
                CO_advTabControl.Height = Me.Height - 200

                CO_ElasticDisconnected = True
                Me.ShowInTaskbar = True
                CO_tmrWindows.Enabled = False
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

                Me.Visible = True

                CO_pDisconnect.Image = My.Resources.Field_Reconnect
            End If
            CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus = False

        Catch ex As Exception
            CO_ElasticErrorMessages += vbCrLf & "ERROR Disconnect: " & ex.Message & vbCrLf
            CO_ElasticMenu_Adjust()
        End Try
    End Sub

    Private Sub CO_LinkVelveTia_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles CO_LinkVelveTia.LinkClicked
        ' Passes a fixed address to Process.Start, so the system's default handler opens it. The
        ' returned Process is not used.
        Dim p As Process = Process.Start("http://www.vendor.example/")
    End Sub

    ''' <summary>
    ''' Returns True when exactly one visible, titled window lies above w. It also returns True if w
    ''' is never found in the walk.
    ''' </summary>
    Private Function CO_IsOnTop(ByVal w As IntPtr) As Boolean
        Dim p As IntPtr
        Dim s As String
        Dim k As Integer

        ' The walk starts at the top window but moves to the next window before its first
        ' comparison. The top window itself is therefore never counted, and if w is the top window
        ' the walk runs to zero and returns True.
        p = CO_advTitaniumGP_TitaniumGP.CO_GetTopWindow(0)
        k = 0
        While True
            p = CO_advTitaniumGP_TitaniumGP.CO_GetNextWindow(p, 2)
            If p = w Then Exit While
            If p = 0 Then Return True
            If CO_advTitaniumGP_TitaniumGP.CO_IsWindowVisible(p) Then
                ' The buffer holds 128 characters, and at most 127 are requested. Only a nonzero
                ' return, meaning the window has a title, adds to the count.
                s = Space(128)
                If CO_advTitaniumGP_TitaniumGP.CO_GetWindowText(p, s, 127) <> 0 Then k = k + 1
            End If
        End While
        ' For example, one titled window above w gives k = 1 and returns True. If no titled window
        ' lies above w, k = 0 and the result is False.
        If k = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
End Namespace
