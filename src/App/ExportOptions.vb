Namespace App

    ''' <summary>
    ''' The window that lies over a host window while it is captured: its caller sets the captured
    ''' picture as the background and hands over the host window's title, currency view, record keys
    ''' and size, which the window keeps for the export that follows.
    ''' </summary>
    Friend Class ExportOptions
        Inherits Form

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.None
            Me.StartPosition = FormStartPosition.Manual
            Me.ShowInTaskbar = False
        End Sub

        ''' <summary>The captured host window's title, shown as this window's caption.</summary>
        Public Property WindowTitle As String
            Get
                Return Me.Text
            End Get
            Set(value As String)
                Me.Text = value
            End Set
        End Property

        Public Property CurrencyView As Integer
        Public Property KeyValue1 As String
        Public Property KeyValue2 As String
        Public Property WindowHeight As Integer
        Public Property WindowWidth As Integer
    End Class

End Namespace
