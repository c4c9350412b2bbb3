Namespace App

    ''' <summary>
    ''' The small "please wait" window the long-running routines create, show and close. It shows
    ''' its Title above a progress bar that its callers move, and stays up until its caller closes
    ''' it.
    ''' </summary>
    Friend Class WaitSplash
        Inherits Form

        Friend WithEvents ProgressBar1 As ProgressBar
        Private ReadOnly _titleLabel As Label

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ShowInTaskbar = False
            Me.TopMost = True
            Me.ClientSize = New Size(320, 70)
            _titleLabel = New Label With {.Dock = DockStyle.Top, .Height = 30, .TextAlign = ContentAlignment.MiddleCenter}
            ProgressBar1 = New ProgressBar With {.Dock = DockStyle.Bottom, .Height = 24, .Minimum = 0, .Maximum = 100}
            Me.Controls.Add(ProgressBar1)
            Me.Controls.Add(_titleLabel)
        End Sub

        ''' <summary>The text shown above the progress bar, and the window caption.</summary>
        Public Property Title As String
            Get
                Return _titleLabel.Text
            End Get
            Set(value As String)
                _titleLabel.Text = value
                Me.Text = value
            End Set
        End Property

        ''' <summary>Set by the callers that close the window themselves (all of them).</summary>
        Public Property AutoClose As Boolean
    End Class

End Namespace
