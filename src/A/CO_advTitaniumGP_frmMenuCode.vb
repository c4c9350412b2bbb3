' Builds a small borderless search window whose outline comes from its background image. The
' constructor turns on custom double-buffered painting, runs the component initializer, and then
' uses the colour of the image's top-left pixel as the transparency key. The initializer creates a
' search text box, four picture boxes, a timer and a tooltip, and places them on a 317 by 76
' client area. Dispose releases the component container, which owns the timer and the tooltip. The
' fields hold search, SQL, drag and keep-on-top state, plus a block of Boolean flags that all
' start False.
Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CO_advTitaniumGP_frmMenuCode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CBool(0) evaluates to False, so this flag and every CO_i flag below start cleared.
    ''' </summary>
    Private CO_CancelKeyUP As Boolean = CBool(0)
    Private CO_Exist
    ''' <summary>
    ''' The search list form is built by the field initializer, so it exists before the constructor
    ''' body runs.
    ''' </summary>
    Private CO_fSearchList As daltaDex.frmSearchList = New daltaDex.frmSearchList

    Private CO_fSearchCode As String
    ''' <summary>
    ''' The command is created without a connection, so one must be assigned before it is executed.
    ''' </summary>
    Private CO_sCmd As New System.Data.SqlClient.SqlCommand
    Private CO_sReader As System.Data.SqlClient.SqlDataReader
    ''' <summary>
    ''' These start as empty strings rather than Nothing, so string operations on them do not meet a
    ''' null reference.
    ''' </summary>
    Private CO_SOPDocs As String = ""
    Private CO_POPDocs As String = ""
    Private CO_dLastCheck As Date
    Private CO_MouseDownLoc As Point
    Private CO_mKeepOnTop As Boolean = CBool(0)
    Private CO_eChar As System.Windows.Forms.KeyEventArgs
    Private CO_inWaitMode As Integer = 0
    Private CO_iRM_Customer_Maintenance As Boolean = CBool(0)
    Private CO_iPM_Transaction_Entry As Boolean = CBool(0)
    Private CO_iRM_Sales_Entry As Boolean = CBool(0)
    Private CO_iSOP_Entry As Boolean = CBool(0)
    Private CO_iIV_Item_Maintenance As Boolean = CBool(0)
    Private CO_iIV_Item_Inquiry As Boolean = CBool(0)
    Private CO_iIV_Transaction_Entry As Boolean = CBool(0)
    Private CO_iIV_Item_Transaction_Inquiry As Boolean = CBool(0)
    Private CO_iIV_Transfer_Entry As Boolean = CBool(0)
    Private CO_iPM_Vendor_Maintenance As Boolean = CBool(0)
    Private CO_iPOP_PO_Entry As Boolean = CBool(0)
    Private CO_iPOP_Receivings_Entry As Boolean = CBool(0)
    Private CO_iPOP_Invoice_Entry As Boolean = CBool(0)
    Private CO_iGL_Account_Maintenance As Boolean = CBool(0)
    Private CO_iGL_Unit_Account_Maintenance As Boolean = CBool(0)
    Private CO_iGL_Transaction_Entry As Boolean = CBool(0)
    Private CO_iGL_Journal_Entry_Inquiry As Boolean = CBool(0)

    Public Sub New()
        ' SupportsTransparentBackColor must be enabled before BackColor is set to
        ' Color.Transparent, or WinForms rejects the value; the paint flags together reduce
        ' flicker.
        SetStyle(ControlStyles.DoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.SupportsTransparentBackColor, True)
        ' CO_InitializeComponent later sets BackColor to ButtonFace, which replaces this value.
        BackColor = Color.Transparent
        CO_InitializeComponent()

        ' This must follow CO_InitializeComponent, which assigns BackgroundImage; if it ran
        ' earlier the cast would yield Nothing and GetPixel would fail, and a non-Bitmap image
        ' would make DirectCast throw.
        Dim bmp As Bitmap = DirectCast(Me.BackgroundImage, Bitmap)

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' Every form pixel that exactly matches the image's top-left colour is drawn see-through
        ' and lets clicks pass through, so a background with solid corners of that colour gives
        ' the window its cut-out shape.
        Me.TransparencyKey = bmp.GetPixel(0, 0)

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose; the container also
            ' disposes the timer and tooltip that were registered with it.
            If disposing AndAlso Not CO_components Is Nothing Then
                CO_components.Dispose()
            End If
            ' The base form is disposed on both paths, whether or not disposing is True.
            MyBase.Dispose(disposing)
        Catch
            Throw
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Try
            ' The container is created first so that the timer and tooltip constructed with it are
            ' tracked for disposal.
            Me.CO_components = New System.ComponentModel.Container
            ' The resource manager is keyed to this form type and supplies the icon read further
            ' down.
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmMenuCode))
            Me.CO_txtSearchCode = New System.Windows.Forms.TextBox
            Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox
            Me.CO_picTitaniumGP = New System.Windows.Forms.PictureBox
            Me.CO_tmrSearch = New System.Windows.Forms.Timer(Me.CO_components)
            Me.CO_picSearchBtn = New System.Windows.Forms.PictureBox
            Me.CO_Tooltip = New System.Windows.Forms.ToolTip(Me.CO_components)
            Me.CO_picKeepOnTop = New System.Windows.Forms.PictureBox
            CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CO_picTitaniumGP, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CO_picSearchBtn, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CO_picKeepOnTop, System.ComponentModel.ISupportInitialize).BeginInit()
            ' Layout is suspended while controls are configured, then resumed and performed once
            ' at the end.
            Me.SuspendLayout()
            '
            'CO_txtSearchCode
            '
            Me.CO_txtSearchCode.BackColor = System.Drawing.SystemColors.Window
            Me.CO_txtSearchCode.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.CO_txtSearchCode.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_txtSearchCode.ForeColor = System.Drawing.Color.DarkGray
            Me.CO_txtSearchCode.Location = New System.Drawing.Point(45, 48)
            Me.CO_txtSearchCode.Name = "txtSearchCode"
            ' The box starts at x 45 and is 271 wide, so its right edge is at 316, one pixel
            ' inside the 317-wide client area.
            Me.CO_txtSearchCode.Size = New System.Drawing.Size(271, 20)
            Me.CO_txtSearchCode.TabIndex = 25
            ' The prompt is stored as real Text in gray, so reading Text before the user types
            ' returns this prompt.
            Me.CO_txtSearchCode.Text = "Enter Search Code"
            Me.CO_Tooltip.SetToolTip(Me.CO_txtSearchCode, "Enter Search Code")
            '
            'CO_PictureBox1
            '
            Me.CO_PictureBox1.BackColor = System.Drawing.Color.Transparent
            Me.CO_PictureBox1.InitialImage = Nothing
            ' Starting at x 281 with width 36 puts its right edge at 317, flush with the client
            ' width.
            Me.CO_PictureBox1.Location = New System.Drawing.Point(281, 10)
            Me.CO_PictureBox1.Name = "PictureBox1"
            Me.CO_PictureBox1.Size = New System.Drawing.Size(36, 32)
            Me.CO_PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Me.CO_PictureBox1.TabIndex = 47
            Me.CO_PictureBox1.TabStop = False
            Me.CO_Tooltip.SetToolTip(Me.CO_PictureBox1, "Close")
            '
            'CO_picTitaniumGP
            '
            Me.CO_picTitaniumGP.BackColor = System.Drawing.Color.Transparent
            Me.CO_picTitaniumGP.Location = New System.Drawing.Point(0, 11)
            Me.CO_picTitaniumGP.Name = "picTitaniumGP"
            Me.CO_picTitaniumGP.Size = New System.Drawing.Size(79, 19)
            Me.CO_picTitaniumGP.TabIndex = 49
            Me.CO_picTitaniumGP.TabStop = False
            '
            'CO_tmrSearch
            '
            '
            'CO_picSearchBtn
            '
            Me.CO_picSearchBtn.BackColor = System.Drawing.Color.Transparent
            ' Its right edge is at 19 + 16 = 35, leaving a 10 pixel gap before the text box at x
            ' 45.
            Me.CO_picSearchBtn.Location = New System.Drawing.Point(19, 47)
            Me.CO_picSearchBtn.Name = "picSearchBtn"
            Me.CO_picSearchBtn.Size = New System.Drawing.Size(16, 17)
            Me.CO_picSearchBtn.TabIndex = 51
            Me.CO_picSearchBtn.TabStop = False
            '
            'CO_Tooltip
            '
            Me.CO_Tooltip.ToolTipTitle = "Search Code"
            '
            'CO_picKeepOnTop
            '
            Me.CO_picKeepOnTop.Anchor = System.Windows.Forms.AnchorStyles.Bottom
            Me.CO_picKeepOnTop.BackColor = System.Drawing.Color.Transparent
            ' The unchecked image matches CO_mKeepOnTop starting False.
            Me.CO_picKeepOnTop.Image = My.Resources.Resources.UnChecked
            Me.CO_picKeepOnTop.Location = New System.Drawing.Point(7, 6)
            Me.CO_picKeepOnTop.Name = "picKeepOnTop"
            Me.CO_picKeepOnTop.Size = New System.Drawing.Size(20, 20)
            Me.CO_picKeepOnTop.TabIndex = 52
            Me.CO_picKeepOnTop.TabStop = False
            '
            'frmMenuCode
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.SystemColors.ButtonFace
            ' This must be a Bitmap for the constructor's cast, and with ImageLayout.None it is
            ' drawn unscaled at the origin, so image pixel (0, 0) is form pixel (0, 0).
            Me.BackgroundImage = My.Resources.Resources.SearchBK
            Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
            Me.ClientSize = New System.Drawing.Size(317, 76)
            ' Controls added earlier sit in front, so the keep-on-top box at (7, 6) is drawn over
            ' the overlapping logo box at (0, 11).
            Me.Controls.Add(Me.CO_picKeepOnTop)
            Me.Controls.Add(Me.CO_txtSearchCode)
            Me.Controls.Add(Me.CO_picTitaniumGP)
            Me.Controls.Add(Me.CO_PictureBox1)
            Me.Controls.Add(Me.CO_picSearchBtn)
            Me.DoubleBuffered = True
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            ' KeyPreview lets the form see key events before the focused text box does.
            Me.KeyPreview = True
            Me.MaximizeBox = True
            Me.Name = "CO_advTitaniumGP_frmMenuCode"
            Me.Text = "Search"
            CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CO_picTitaniumGP, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CO_picSearchBtn, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CO_picKeepOnTop, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch
            Throw
        End Try
    End Sub
    Friend WithEvents CO_txtSearchCode As System.Windows.Forms.TextBox
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_picTitaniumGP As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The timer gets no Interval or Enabled setting here, so it keeps the WinForms defaults of 100
    ''' ms and stopped.
    ''' </summary>
    Friend WithEvents CO_tmrSearch As System.Windows.Forms.Timer
    Friend WithEvents CO_picSearchBtn As System.Windows.Forms.PictureBox
    Friend WithEvents CO_Tooltip As System.Windows.Forms.ToolTip
    Friend WithEvents CO_picKeepOnTop As System.Windows.Forms.PictureBox
End Class
End Namespace
