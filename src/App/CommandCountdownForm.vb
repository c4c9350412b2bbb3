' Shows a countdown window near the bottom-right of the screen with the pending command, message
' and requester, then counts down once per second. Callers set Requestor, Message and Command
' before showing the form, because Load copies them into the labels. When the count reaches zero,
' "Log out" logs the event and closes all windows, and "Shutdown" reports open forms, then adds a
' shutdown task or logs the trigger. Cancel stops the timer, closes the form and calls
' DisplayController.CancelCommand.
Imports Dynamics
Imports System.Data.SqlClient
Imports TenTec.Windows.iGridLib
Imports TenTec.Windows
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D

Namespace App
Partial Class CommandCountdownForm

    Public Requestor As String
    Public Message As String
    Public Command As String
    Private WithEvents tmrCommand As New System.Windows.Forms.Timer
    ''' <summary>
    ''' With the 1000 ms interval, the command runs about 10 seconds after Load.
    ''' </summary>
    Dim mnSecondsLeft As Integer = 10
    Private _CallError As Integer

    Private Sub btnCancelCommand_Click(sender As Object, e As EventArgs) Handles btnCancelCommand.Click
        Try
            tmrCommand.Enabled = False
            tmrCommand.Stop()
            Me.Close()
            Call DisplayController.CancelCommand()
        Catch x As Exception
            _CallError = False
        End Try
    End Sub

    Private Sub frmSwitchUpgradeExtern_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            lblCommand.Text = Command
            lblMessage.Text = Message
            lblRequestor.Text = "Requested By: " + Requestor

            ' On a 1920-pixel-wide screen, a 300-pixel-wide form gets Left = 1610, leaving a
            ' 10-pixel margin.
            Me.Left = My.Computer.Screen.Bounds.Size.Width - Me.Width - 10
            Me.Top = My.Computer.Screen.Bounds.Size.Height - Me.Height - 160

            tmrCommand.Enabled = True
            tmrCommand.Interval = 1000
            tmrCommand.Start()

        Catch x As Exception
            _CallError = False
        End Try
    End Sub

    Public Sub OnCountdownTick(sender As Object, e As EventArgs) Handles tmrCommand.Tick
        Try

            mnSecondsLeft = mnSecondsLeft - 1

            lblTimer.Text = mnSecondsLeft.ToString.Trim

            ' This is checked on every tick before the countdown test. After logging off and
            ' closing, the rest of this tick still runs.
            If DictionaryAddIn.ClockOffsetSeconds < 1 Then
                tmrCommand.Interval = 30000
                tmrCommand.Enabled = False
                Call DisplayController.LogOff(False)
                Me.Close()
            End If

            If mnSecondsLeft < 1 Then

                ' The timer is disabled first so later ticks cannot repeat the command.
                tmrCommand.Enabled = False
                DialogResult = DialogResult.No


                ' Command is matched by exact string, so any other value just closes the form.
                If Command = "Log out" Then

                    DictionaryAddIn.WriteSessionLog("Close Windows", "User: " + My.Computer.Name.Trim, Command, "Did not respond")

                    DictionaryAddIn.GPCompanyInstance.Commands.CloseAllWindows.Run()

                End If

                If Command = "Shutdown" Then
                    Call LookupHandlers.ReportOpenForms()


                    If DictionaryAddIn.Messages = "AM" Then
                        Call LookupHandlers.AddTaskShutdown()
                    Else
                        Call DictionaryAddIn.WriteSessionLog("Close Windows", "Shutdown Server", "Send to AM Console Shutdown Triggered", DictionaryAddIn.Messages)
                    End If

                End If

                Me.Close()

            End If

        Catch x As Exception
            _CallError = False
            ' Only errors at or after zero are shown. Earlier tick errors are ignored and the
            ' countdown continues.
            If mnSecondsLeft < 1 Then
                System.Windows.Forms.MessageBox.Show(x.Message, Me.Text)
                Me.Close()
            End If
        End Try
    End Sub

    Private Sub CommandCountdownForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs on every close path, so the timer never outlives the form.
        tmrCommand.Stop()
        tmrCommand.Dispose()
    End Sub

End Class
End Namespace
