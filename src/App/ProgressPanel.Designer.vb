Option Strict On
Option Explicit On

Namespace App
Partial Class ProgressPanel
  Inherits System.Windows.Forms.UserControl

  Private Label1 As System.Windows.Forms.Label
  Private ProgressBar1 As System.Windows.Forms.ProgressBar
  '  The components variable is required.
  Private components As System.ComponentModel.IContainer = Nothing

  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

    If (disposing AndAlso (Not (components) Is Nothing)) Then
      components.Dispose()

    End If

    MyBase.Dispose(disposing)
  End Sub

  Private Sub InitializeComponent()
    Me.Label1 = New Windows.Forms.Label
    Me.ProgressBar1 = New Windows.Forms.ProgressBar

    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right))
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.Label1.Location = New System.Drawing.Point(9, 10)
    Me.Label1.Name = StringTable.ReadString(4405862)
    Me.Label1.Size = New System.Drawing.Size(179, 34)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = StringTable.ReadString(793099)
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ProgressBar1
    '
    Me.ProgressBar1.Anchor = (((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
      Or System.Windows.Forms.AnchorStyles.Right))
    Me.ProgressBar1.Location = New System.Drawing.Point(9, 45)
    Me.ProgressBar1.Name = StringTable.ReadString(4405883)
    Me.ProgressBar1.Size = New System.Drawing.Size(179, 20)
    Me.ProgressBar1.TabIndex = 1
    '
    'ProgressPanel
    '
    Me.Controls.Add(Me.ProgressBar1)
    Me.Controls.Add(Me.Label1)
    Me.Name = StringTable.ReadString(4405890)
    Me.Size = New System.Drawing.Size(201, 78)
    Me.ResumeLayout(False)

  End Sub
End Class
End Namespace
