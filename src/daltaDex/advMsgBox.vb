Namespace daltaDex
''' <summary>
''' The add-in's message box: a small dialog with an icon, the message and its buttons, that can
''' fade in or rise from below as it opens. Show returns the button the user chose.
''' </summary>
Public Class advMsgBox
    Inherits System.Windows.Forms.Form

    Public Enum Buttons
        OK
        OKButton = OK
        OK_Only = OK
        YesNo
    End Enum

    Public Enum MsgIcon
        Application
        Info
        Information = Info
        InfomationIcon = Info
        [Error]
        Exclamation
    End Enum

    Public Enum AnimateStyle
        None
        FadeIn
        BottomToTop
    End Enum

    ''' <summary>The answer Show returns, as a DialogResult.</summary>
    Public Enum Action
        OK = System.Windows.Forms.DialogResult.OK
        YES = System.Windows.Forms.DialogResult.Yes
        NO = System.Windows.Forms.DialogResult.No
    End Enum

    Private ReadOnly _animation As AnimateMsgBox
    Private ReadOnly _timer As New System.Windows.Forms.Timer()
    Private _targetTop As Integer

    Private Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As Buttons, ByVal icon As MsgIcon, ByVal style As AnimateStyle)
        Me.Text = caption
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ClientSize = New Size(420, 150)

        Dim picture As New System.Windows.Forms.PictureBox()
        picture.Location = New Point(12, 12)
        picture.Size = New Size(32, 32)
        picture.Image = IconImage(icon)
        Dim message As New System.Windows.Forms.Label()
        message.Location = New Point(56, 12)
        message.Size = New Size(352, 90)
        message.Text = text
        Me.Controls.Add(picture)
        Me.Controls.Add(message)

        Dim results() As System.Windows.Forms.DialogResult
        If buttons = advMsgBox.Buttons.YesNo Then
            results = {System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.No}
        Else
            results = {System.Windows.Forms.DialogResult.OK}
        End If
        Dim x As Integer = Me.ClientSize.Width - 12 - results.Length * 86
        For Each result As System.Windows.Forms.DialogResult In results
            Dim button As New System.Windows.Forms.Button()
            button.Text = result.ToString()
            button.DialogResult = result
            button.Location = New Point(x, 112)
            button.Size = New Size(80, 26)
            Me.Controls.Add(button)
            If Me.AcceptButton Is Nothing Then Me.AcceptButton = button
            Me.CancelButton = button
            x += 86
        Next

        _animation = New AnimateMsgBox(Me.Size, style)
        AddHandler _timer.Tick, AddressOf OnAnimate
        _timer.Interval = 15
    End Sub

    Private Shared Function IconImage(ByVal icon As MsgIcon) As Image
        Select Case icon
            Case MsgIcon.Error : Return SystemIcons.Error.ToBitmap()
            Case MsgIcon.Exclamation : Return SystemIcons.Exclamation.ToBitmap()
            Case MsgIcon.Info : Return SystemIcons.Information.ToBitmap()
            Case Else : Return SystemIcons.Application.ToBitmap()
        End Select
    End Function

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Select Case _animation.Style
            Case AnimateStyle.FadeIn
                Me.Opacity = 0
                _timer.Start()
            Case AnimateStyle.BottomToTop
                _targetTop = Me.Top
                Me.Top = System.Windows.Forms.Screen.FromControl(Me).WorkingArea.Bottom - _animation.FormSize.Height
                _timer.Start()
        End Select
    End Sub

    Private Sub OnAnimate(ByVal sender As Object, ByVal e As EventArgs)
        If _animation.Style = AnimateStyle.FadeIn Then
            Me.Opacity = Math.Min(1.0, Me.Opacity + 0.1)
            If Me.Opacity >= 1.0 Then _timer.Stop()
        Else
            Me.Top = Math.Max(_targetTop, Me.Top - 20)
            If Me.Top <= _targetTop Then _timer.Stop()
        End If
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then _timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Public Overloads Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As Buttons, ByVal icon As MsgIcon, ByVal style As AnimateStyle) As System.Windows.Forms.DialogResult
        Using box As New advMsgBox(text, caption, buttons, icon, style)
            Return box.ShowDialog()
        End Using
    End Function

End Class
End Namespace
