Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmCalendar
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        CO_InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso CO_components IsNot Nothing Then
                CO_components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        CO_MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.SuspendLayout()
        '
        'CO_MonthCalendar1
        '
        Me.CO_MonthCalendar1.Location = New System.Drawing.Point(1, 1)
        Me.CO_MonthCalendar1.Name = "CO_MonthCalendar1"
        Me.CO_MonthCalendar1.TabIndex = 1
        '
        'frmCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(183, 156)
        Me.ControlBox = False
        Me.Controls.Add(Me.CO_MonthCalendar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(238, 397)
        Me.Name = "frmCalendar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmCalendar"
        Me.ResumeLayout(True)

    End Sub
    Friend WithEvents CO_MonthCalendar1 As System.Windows.Forms.MonthCalendar
End Class
End Namespace
