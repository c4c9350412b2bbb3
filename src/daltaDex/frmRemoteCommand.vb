' Shows a remote command's text, message and requestor in the screen's lower-right corner, then
' carries out the command after about fifteen seconds unless the user cancels first. The caller
' sets the three public fields before the form loads. Load starts a one-second timer whose ticks
' drive the countdown.
Namespace daltaDex
Public Class frmRemoteCommand

#Region "Variables Globales"

    Public fRequestor As String
    Public fMessage As String
    Public fCommand As String

    Private WithEvents tmrCommand As New Windows.Forms.Timer


    ''' <summary>
    ''' Milliseconds left; each tick removes 1000, so 15000 reaches 0 on the fifteenth tick.
    ''' </summary>
    Private iCounter As Integer = 15000
    ''' <summary>
    ''' Records which handler last caught an exception: 1 cancel, 2 load, 3 tick.
    ''' </summary>
    Private iCatch As Integer


#End Region

    Private Sub btnCancelCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelCommand.Click

        Try
            Me.tmrCommand.Enabled = False
            Me.tmrCommand.Stop()
            Me.Close()
            A.CO_advTitaniumGP_TGPRemote.CO_SetTGPConnection()
        Catch ex As Exception
            iCatch = 1
        End Try

    End Sub

    Private Sub frmRemoteCommand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Me.lblCommand.Text = fCommand
            Me.lblMessage.Text = fMessage
            Me.lblRequestor.Text = "Requestor : " & fRequestor
            ' Places the form 20 pixels in from the right and bottom edges of the primary screen.
            Me.Left = My.Computer.Screen.Bounds.Size.Width - Me.Width - 20
            Me.Top = My.Computer.Screen.Bounds.Size.Height - Me.Height - 20
            Me.tmrCommand.Interval = 1000
            Me.tmrCommand.Start()

        Catch ex As Exception
            iCatch = 2
        End Try

    End Sub

    Public Sub tmrCommand_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCommand.Tick

        Try
            Me.iCounter = Me.iCounter - 1000
            Me.lblTimer.Text = Me.iCounter.ToString.Trim

            ' On the fourteenth tick the counter is 1000 and this test fails; the fifteenth gives
            ' 0 and runs the command.
            If Me.iCounter < 1000 Then
                Me.tmrCommand.Enabled = False
                Me.DialogResult = DialogResult.OK
                ' Only the exact text Close GP logs and closes all windows; any other command goes
                ' to CO_CloseGP instead.
                If Me.fCommand = "Close GP" = True Then
                    Call A.CO_advTitaniumGP_TitaniumGP.CO_advLogging("", "Command execute by : " + My.Computer.Name.Trim, Me.fCommand, "")
                    Call A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmCommandSystem.Commands.CloseAllWindows.Run()
                End If
                If Me.fCommand <> "Close GP" = True Then Call A.CO_advTitaniumGP_tgpFunctions.CO_CloseGP()
                Me.Close()
            End If

        Catch ex As Exception
            iCatch = 3
        End Try

    End Sub

    Private Sub frmRemoteCommand_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.tmrCommand.Stop()
        Me.tmrCommand.Dispose()
    End Sub

End Class
End Namespace
