Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileExplorerForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileExplorerForm))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsSearchGrids = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsFilesCount = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ssFileExplorer = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ilFiles = New System.Windows.Forms.ImageList(Me.components)
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid()
        Me.ilSeries = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.IGrid2 = New TenTec.Windows.iGridLib.iGrid()
        Me.tmrSearch = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ssFileExplorer.SuspendLayout()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(47, 47)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton3, Me.ToolStripButton5, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.tsSearchGrids, Me.ToolStripSeparator2, Me.tsFilesCount})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 50)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Font = New System.Drawing.Font("Verdana", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton1.Image = ImageResources.BGArrows2
        Me.ToolStripButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(60, 47)
        Me.ToolStripButton1.Text = "Back"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Font = New System.Drawing.Font("Verdana", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton2.Image = ImageResources.BGAddFile
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(60, 47)
        Me.ToolStripButton2.Text = "UpLoad"
        Me.ToolStripButton2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Font = New System.Drawing.Font("Verdana", 6.5!)
        Me.ToolStripButton4.Image = ImageResources.BGDelFile
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(60, 47)
        Me.ToolStripButton4.Text = "Delete"
        Me.ToolStripButton4.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Font = New System.Drawing.Font("Verdana", 6.5!)
        Me.ToolStripButton3.Image = ImageResources.BGInfo
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(60, 47)
        Me.ToolStripButton3.Text = "Details"
        Me.ToolStripButton3.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Font = New System.Drawing.Font("Verdana", 6.5!)
        Me.ToolStripButton5.Image = ImageResources.BGPencil
        Me.ToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(60, 47)
        Me.ToolStripButton5.Text = "Rename"
        Me.ToolStripButton5.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 50)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(42, 47)
        Me.ToolStripLabel1.Text = "Search"
        '
        'tsSearchGrids
        '
        Me.tsSearchGrids.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.tsSearchGrids.Name = "tsSearchGrids"
        Me.tsSearchGrids.Size = New System.Drawing.Size(200, 50)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 50)
        '
        'tsFilesCount
        '
        Me.tsFilesCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsFilesCount.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.tsFilesCount.Name = "tsFilesCount"
        Me.tsFilesCount.Size = New System.Drawing.Size(23, 47)
        Me.tsFilesCount.Text = "00"
        Me.tsFilesCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.RenameToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'RenameToolStripMenuItem
        '
        Me.RenameToolStripMenuItem.Name = "RenameToolStripMenuItem"
        Me.RenameToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.RenameToolStripMenuItem.Text = "Rename"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(117, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ssFileExplorer
        '
        Me.ssFileExplorer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.ssFileExplorer.Location = New System.Drawing.Point(0, 517)
        Me.ssFileExplorer.Name = "ssFileExplorer"
        Me.ssFileExplorer.Size = New System.Drawing.Size(800, 22)
        Me.ssFileExplorer.TabIndex = 2
        Me.ssFileExplorer.Text = "ssFileExplorer"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(71, 17)
        Me.ToolStripStatusLabel1.Text = "Drilldown1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(42, 17)
        Me.ToolStripStatusLabel2.Text = "Files1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(57, 17)
        Me.ToolStripStatusLabel3.Text = "Rows Files"
        '
        'ilFiles
        '
        Me.ilFiles.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilFiles.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilFiles.TransparentColor = System.Drawing.Color.Transparent
        '
        'IGrid1
        '
        Me.IGrid1.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.StandardFlatThin
        Me.IGrid1.BorderColor = System.Drawing.Color.White
        Me.IGrid1.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.StandardFlatThin
        Me.IGrid1.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid1.EnsureVisibleAutoVScroll = False
        Me.IGrid1.FocusRect = False
        Me.IGrid1.FocusRectColor1 = System.Drawing.SystemColors.ControlLightLight
        Me.IGrid1.HScrollBar.Visibility = TenTec.Windows.iGridLib.iGScrollBarVisibility.Hide
        Me.IGrid1.ImageList = Me.ilSeries
        Me.IGrid1.Location = New System.Drawing.Point(0, 0)
        Me.IGrid1.Margin = New System.Windows.Forms.Padding(2)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.ReadOnly = True
        Me.IGrid1.RowHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.IGrid1.ScrollBarSettings.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.StandardFlatThin
        Me.IGrid1.Size = New System.Drawing.Size(200, 443)
        Me.IGrid1.TabIndex = 6
        Me.IGrid1.TreeLines.Visible = True
        '
        'ilSeries
        '
        Me.ilSeries.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSeries.ImageSize = New System.Drawing.Size(24, 24)
        Me.ilSeries.TransparentColor = System.Drawing.Color.Transparent
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 74)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.IGrid1)
        Me.SplitContainer1.Panel1MinSize = 100
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.IGrid2)
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(800, 443)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.TabIndex = 7
        '
        'IGrid2
        '
        Me.IGrid2.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.StandardFlatThin
        Me.IGrid2.BorderColor = System.Drawing.Color.White
        Me.IGrid2.BorderStyle = TenTec.Windows.iGridLib.iGBorderStyle.StandardFlatThin
        Me.IGrid2.CalculateTotals = False
        Me.IGrid2.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGrid2.Header.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.StandardFlatThin
        Me.IGrid2.ImageList = Me.ilFiles
        Me.IGrid2.Location = New System.Drawing.Point(0, 0)
        Me.IGrid2.Margin = New System.Windows.Forms.Padding(2)
        Me.IGrid2.Name = "IGrid2"
        Me.IGrid2.RowMode = True
        Me.IGrid2.ScrollBarSettings.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.StandardFlatThin
        Me.IGrid2.SelectionMode = TenTec.Windows.iGridLib.iGSelectionMode.MultiExtended
        Me.IGrid2.SelRowsBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGrid2.Size = New System.Drawing.Size(596, 443)
        Me.IGrid2.TabIndex = 7
        Me.IGrid2.TreeLines.Visible = True
        '
        'tmrSearch
        '
        Me.tmrSearch.Interval = 300
        '
        'FileExplorerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 539)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ssFileExplorer)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FileExplorerForm"
        Me.Text = "File Explorer"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ssFileExplorer.ResumeLayout(False)
        Me.ssFileExplorer.PerformLayout()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.IGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ssFileExplorer As StatusStrip
    Friend WithEvents ilFiles As ImageList
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RenameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Private WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents SplitContainer1 As SplitContainer
    Private WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents ilSeries As ImageList
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents tsSearchGrids As ToolStripTextBox
    Friend WithEvents tmrSearch As Timer
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents tsFilesCount As ToolStripLabel
    Friend WithEvents ToolStripButton5 As ToolStripButton
End Class
End Namespace
