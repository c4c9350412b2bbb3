Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchResultsForm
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchResultsForm))
        Me.lstSearchList = New System.Windows.Forms.ListView()
        Me.SmallIconList = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'lstSearchList
        '
        Me.lstSearchList.Font = New System.Drawing.Font(StringTable.ReadString(17123), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSearchList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstSearchList.HideSelection = False
        Me.lstSearchList.LargeImageList = Me.SmallIconList
        Me.lstSearchList.Location = New System.Drawing.Point(2, 2)
        Me.lstSearchList.Name = StringTable.ReadString(4131951)
        Me.lstSearchList.Size = New System.Drawing.Size(413, 274)
        Me.lstSearchList.SmallImageList = Me.SmallIconList
        Me.lstSearchList.TabIndex = 0
        Me.lstSearchList.UseCompatibleStateImageBehavior = False
        '
        'SmallIconList
        '
        Me.SmallIconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.SmallIconList.ImageSize = New System.Drawing.Size(32, 32)
        Me.SmallIconList.TransparentColor = System.Drawing.Color.Transparent
        '
        'SearchResultsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(417, 278)
        Me.Controls.Add(Me.lstSearchList)
        Me.Icon = CType(resources.GetObject(StringTable.ReadString(18336)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = StringTable.ReadString(4131978)
        Me.ShowInTaskbar = False
        Me.Text = StringTable.ReadString(4131978)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstSearchList As System.Windows.Forms.ListView
    Friend WithEvents SmallIconList As System.Windows.Forms.ImageList
End Class
End Namespace
