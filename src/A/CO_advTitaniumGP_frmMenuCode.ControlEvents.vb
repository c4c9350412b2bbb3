' Handles the events of a menu form with a search box. Closing is cancelled, and the window is
' restored instead. A picture click opens a shared control desk form, creating it when it is
' absent or disposed. A helper toggles keep-on-top. The search box shows a grey prompt when blank,
' lets a left drag move the form while it holds no query, and has a timer that starts the search.
Namespace A
Partial Public Class CO_advTitaniumGP_frmMenuCode
    Inherits Form

#Region " Fields "
    ' Variables used by search routine
    ' Variable to hold mouse down location (Translation)

#End Region

#Region " Event Handlers "

    Private Sub CO_frmMenuCode_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Cancelling means this event never closes the form; any exception is swallowed.
            e.Cancel = True
            Me.WindowState = FormWindowState.Normal
        Catch ex As Exception
        End Try
    End Sub

#Region " Helper Routines "
    Private Sub CO_KeepOnTop_Changed()
        Try
            ' Comparing with False negates the flag, so True becomes False and the reverse.
            CO_mKeepOnTop = (CO_mKeepOnTop = False)
            If CO_mKeepOnTop Then
                CO_picKeepOnTop.Image = My.Resources.Checked
                Me.TopMost = True
            Else
                CO_picKeepOnTop.Image = My.Resources.UnChecked
                Me.TopMost = False
            End If
        Catch ex As Exception
            ' Errors are shown to the user rather than rethrown.
            Dim msgRes As DialogResult = MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

    ' When the picture box is clicked show the control desk

    Private Sub CO_PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_PictureBox1.Click
        Try
            ' The Nothing test must come first, because reading IsDisposed on Nothing would throw.
            If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig Is Nothing Then

                CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk()

            End If

            ' A disposed form cannot be shown again, so a fresh one replaces it.
            If CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.IsDisposed Then
                CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig = New CO_advTitaniumGP_frmControlDesk
            End If

            ' Show, then BringToFront and Focus, so an already open desk also comes forward.
            CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.Show()
            CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.BringToFront()
            CO_advTitaniumGP_TitaniumGP.CO_fTitaniumGPConfig.Focus()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub CO_picVelveTia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_picTitaniumGP.Click
        Me.CO_Tooltip.IsBalloon = True
        Process.Start("http://www.vendor.example")
    End Sub

    Private Sub CO_PictureBox1_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles CO_PictureBox1.MouseHover
        Me.CO_Tooltip.IsBalloon = True
    End Sub

#Region " Search Textbox Events"
    Private Sub CO_txtSearchCode_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles CO_txtSearchCode.LostFocus
        Me.BackgroundImage = My.Resources.SearchLG
        ' Reads as (trimmed text <> "") = False, so it is true only for blank text: "  " trims to
        ' "", and the prompt is set.
        If Me.CO_txtSearchCode.Text.Trim() <> "" = False Then
            Me.CO_txtSearchCode.Text = "Type something to find the relevant window"
            Me.CO_txtSearchCode.ForeColor = System.Drawing.Color.DarkGray
        End If
    End Sub
    Private Sub CO_txtSearchCode_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CO_txtSearchCode.MouseDown
        ' Press point in textbox coordinates, used by MouseMove as the drag origin.
        Me.CO_MouseDownLoc.X = e.X
        Me.CO_MouseDownLoc.Y = e.Y
    End Sub
    Private Sub CO_txtSearchCode_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CO_txtSearchCode.MouseMove
        If Me.CO_txtSearchCode.Text.Trim() = "" Or Me.CO_txtSearchCode.Text.Trim() = "Type something to find the relevant window" Then
            If e.Button = MouseButtons.Left Then
                ' The form moves with the box, so the offset from the press point is the delta:
                ' pressed at X=10 and moved to X=15 shifts the form 5 right.
                Me.Left = (Me.Left + (e.X - CO_MouseDownLoc.X))
                Me.Top = (Me.Top + (e.Y - CO_MouseDownLoc.Y))
            End If
        End If
    End Sub
    Private Sub CO_txtSearchCode_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CO_txtSearchCode.TextChanged
        Me.CO_Tooltip.IsBalloon = True
    End Sub

    Private Sub CO_tmrSearch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles CO_tmrSearch.Tick
        ' 200000 ticks of 100 ns is 20 ms. The search waits only while the last check is under 20
        ' ms old and the key is navigation, Delete or a modifier. Disabling the timer first makes
        ' each run happen once.
        If (Now.Subtract(CO_dLastCheck).Ticks < 200000 And (CO_eChar.KeyCode = Keys.Left Or CO_eChar.KeyCode = Keys.Right Or CO_eChar.KeyCode = Keys.Home Or CO_eChar.KeyCode = Keys.End Or CO_eChar.KeyCode = Keys.Delete Or CO_eChar.KeyCode = Keys.ShiftKey Or CO_eChar.KeyCode = Keys.ControlKey)) = False Then
            Me.CO_tmrSearch.Enabled = False
            Me.CO_ExecSearch()
        End If
    End Sub
#End Region

    Private Sub CO_frmMenuCode_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        ' Pairs with LostFocus, which sets the other background image.
        Me.BackgroundImage = My.Resources.SearchBK
    End Sub

#End Region


End Class
End Namespace
