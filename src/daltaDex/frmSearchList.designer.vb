Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchList
  Inherits Microsoft.Dexterity.Shell.DexUIForm

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing Then
        If Not (components Is Nothing) Then
          components.Dispose()
        End If
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.lstSearchList = New System.Windows.Forms.ListView
    Me.SmallIconList = New System.Windows.Forms.ImageList(Me.components)
    Me.SuspendLayout()
    '
    'lstSearchList
    '
    Me.lstSearchList.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(1, Byte))
    Me.lstSearchList.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lstSearchList.LargeImageList = Me.SmallIconList
    Me.lstSearchList.Location = New System.Drawing.Point(-1, 0)
    Me.lstSearchList.Name = "lstSearchList"
    Me.lstSearchList.Size = New System.Drawing.Size(633, 727)
    Me.lstSearchList.SmallImageList = Me.SmallIconList
    Me.lstSearchList.TabIndex = 0
    Me.lstSearchList.UseCompatibleStateImageBehavior = False
    '
    'SmallIconList
    '
    Me.SmallIconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
    Me.SmallIconList.ImageSize = New System.Drawing.Size(32, 32)
    Me.SmallIconList.TransparentColor = System.Drawing.Color.Transparent
    '
    'frmSearchList
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(632, 727)
    Me.Controls.Add(Me.lstSearchList)
    Me.Location = New System.Drawing.Point(2285, 942)
    Me.Name = "frmSearchList"
    Me.ShowInTaskbar = False
    Me.Text = "frmSearchList"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lstSearchList As System.Windows.Forms.ListView
  Friend WithEvents SmallIconList As System.Windows.Forms.ImageList
End Class
End Namespace
