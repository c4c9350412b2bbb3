Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class advElasticWindowTitle
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.WindowIcon = New System.Windows.Forms.PictureBox()
        Me.WindowName = New System.Windows.Forms.TextBox()
        Me.Description = New System.Windows.Forms.TextBox()
        Me.CreatedDate = New System.Windows.Forms.TextBox()
        Me.Records = New System.Windows.Forms.TextBox()
        Me.AdvPanel1 = New Global.daltaDex.advPanel(False)
        CType(Me.WindowIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WindowIcon
        '
        Me.WindowIcon.Image = CType(Global.App.ImageResources.EW_R_existing_window_42x42, System.Drawing.Image)
        Me.WindowIcon.Location = New System.Drawing.Point(10, 11)
        Me.WindowIcon.Name = "WindowIcon"
        Me.WindowIcon.Size = New System.Drawing.Size(57, 50)
        Me.WindowIcon.TabIndex = 0
        Me.WindowIcon.TabStop = False
        '
        'WindowName
        '
        Me.WindowName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WindowName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WindowName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowName.Location = New System.Drawing.Point(89, 9)
        Me.WindowName.Name = "WindowName"
        Me.WindowName.Size = New System.Drawing.Size(300, 19)
        Me.WindowName.TabIndex = 1
        '
        'Description
        '
        Me.Description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Description.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Description.Location = New System.Drawing.Point(89, 38)
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(300, 13)
        Me.Description.TabIndex = 2
        '
        'CreatedDate
        '
        Me.CreatedDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CreatedDate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CreatedDate.Location = New System.Drawing.Point(400, 9)
        Me.CreatedDate.Name = "CreatedDate"
        Me.CreatedDate.Size = New System.Drawing.Size(92, 13)
        Me.CreatedDate.TabIndex = 3
        '
        'Records
        '
        Me.Records.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Records.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Records.Location = New System.Drawing.Point(400, 38)
        Me.Records.Name = "Records"
        Me.Records.Size = New System.Drawing.Size(92, 13)
        Me.Records.TabIndex = 4
        '
        'AdvPanel1
        '
        Me.AdvPanel1.AdvBottomRightButton_BackImage = Nothing
        Me.AdvPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AdvPanel1.BorderAroundTopBottom1 = Nothing
        Me.AdvPanel1.BorderAroundTopBottom2 = Nothing
        Me.AdvPanel1.BottomLeftBorder_EndColor = Nothing
        Me.AdvPanel1.BottomLeftBorder_EndWidth = 0
        Me.AdvPanel1.BottomLeftBorder_StartColor = Nothing
        Me.AdvPanel1.BottomLeftBorder_StartWidth = 0
        Me.AdvPanel1.BottomLeftFillGradient_EndColor = Nothing
        Me.AdvPanel1.CenterMenuHorizontal = False
        Me.AdvPanel1.CenterMenuVertical = False
        Me.AdvPanel1.ForegroundGradient_EndColor = Nothing
        Me.AdvPanel1.ForegroundGradient_StartColor = Nothing
        Me.AdvPanel1.HoverBackColor = Nothing
        Me.AdvPanel1.Location = New System.Drawing.Point(0, 0)
        Me.AdvPanel1.ManualFontSize = False
        Me.AdvPanel1.ManualTextColor = False
        Me.AdvPanel1.Menu_Position = 0
        Me.AdvPanel1.MenuListEntries = 0
        Me.AdvPanel1.Name = "AdvPanel1"
        Me.AdvPanel1.PanelStyle = 1
        Me.AdvPanel1.RoundedCorners = False
        Me.AdvPanel1.SelectedBackColor = Nothing
        Me.AdvPanel1.SelectedForeColor = Nothing
        Me.AdvPanel1.ShowHighlighted = False
        Me.AdvPanel1.ShowInactive = False
        Me.AdvPanel1.Size = New System.Drawing.Size(522, 66)
        Me.AdvPanel1.SolidFillColor = Nothing
        Me.AdvPanel1.StatusImage = Nothing
        Me.AdvPanel1.TabIndex = 6
        Me.AdvPanel1.TopLeftTriangle = Nothing
        Me.AdvPanel1.TopRightTriangle = Nothing
        '
        'advElasticWindowTitle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Controls.Add(Me.AdvPanel1)
        Me.Controls.Add(Me.Records)
        Me.Controls.Add(Me.CreatedDate)
        Me.Controls.Add(Me.Description)
        Me.Controls.Add(Me.WindowName)
        Me.Controls.Add(Me.WindowIcon)
        Me.Name = "advElasticWindowTitle"
        Me.Size = New System.Drawing.Size(525, 74)
        CType(Me.WindowIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WindowIcon As System.Windows.Forms.PictureBox
    Friend WithEvents WindowName As System.Windows.Forms.TextBox
    Friend WithEvents Description As System.Windows.Forms.TextBox
    Friend WithEvents CreatedDate As System.Windows.Forms.TextBox
    Friend WithEvents Records As System.Windows.Forms.TextBox
    Friend WithEvents AdvPanel1 As Global.daltaDex.advPanel
    Public GPModule, SQLName As String
End Class
End Namespace
