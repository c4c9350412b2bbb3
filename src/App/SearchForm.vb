Imports App.StringTable
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports App.SearchResultsForm
Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SearchForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Dim _isClosing As Boolean = False
    Dim _savedState As Object
    ''' <summary>
    ''' Field initializers run before the constructor body, so every SearchForm builds its own
    ''' SearchResultsForm as soon as it is created.
    ''' </summary>
    Dim _searchEngine As New SearchResultsForm
    Dim _searchText As String
    Dim _command As New SqlCommand
    Dim _dataReader As SqlDataReader
    Dim _descriptionText As String = ""
    Dim _currentQuery As String = ""
    ''' <summary>
    ''' Set to the local time on every key release in txtSearchCode, and read nowhere else in this
    ''' class.
    ''' </summary>
    Dim _lastKeyTime As DateTime
    Dim _dragOrigin As System.Drawing.Point
    Dim _isSearching As Boolean = False
    ''' <summary>
    ''' Keeps the arguments of the most recent key release in txtSearchCode after the handler
    ''' returns.
    ''' </summary>
    Dim _lastKeyEvent As System.Windows.Forms.KeyEventArgs
    Dim _resultIndex As Integer = 0
    ''' <summary>
    ''' Every category stays off until it is granted.
    ''' </summary>
    Dim _grantedCategory1 As Boolean = False
    Dim _grantedCategory2 As Boolean = False
    Dim _grantedCategory3 As Boolean = False
    Dim _grantedCategory4 As Boolean = False
    Dim _grantedCategory5 As Boolean = False
    Dim _grantedCategory6 As Boolean = False
    Dim _grantedCategory7 As Boolean = False
    Dim _grantedCategory8 As Boolean = False
    Dim _grantedCategory9 As Boolean = False
    Dim _grantedCategory10 As Boolean = False
    Dim _grantedCategory11 As Boolean = False
    Dim _grantedCategory12 As Boolean = False
    Dim _grantedCategory13 As Boolean = False
    Dim _grantedCategory14 As Boolean = False
    Dim _grantedCategory15 As Boolean = False
    Dim _grantedCategory16 As Boolean = False
    Dim _grantedCategory17 As Boolean = False

    Public Sub New()
        ' A Form only accepts a Transparent BackColor once this style is set. InitializeComponent
        ' then replaces it with ButtonFace, so the visible transparency comes from
        ' TransparencyKey.
        Me.SetStyle(System.Windows.Forms.ControlStyles.SupportsTransparentBackColor, True)
        Me.BackColor = System.Drawing.Color.Transparent
        InitializeComponent()
        ' BackgroundImage is only set inside InitializeComponent, so this read must stay after
        ' that call.
        Dim background As System.Drawing.Bitmap = CType(Me.BackgroundImage, System.Drawing.Bitmap)
        ' With no window frame, the background image alone decides the form's outline.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        ' The colour of pixel (1,1) in the background image becomes see-through, which gives the
        ' borderless bar its shape. This needs a bitmap of at least 2x2 pixels.
        Me.TransparencyKey = background.GetPixel(1, 1)
    End Sub

    ''' <summary>
    ''' tmrSearch and Tooltip are created with _components as their container, so disposing that
    ''' container also disposes the timer and the tooltip.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not when the runtime
        ' finalizes the form.
        If disposing Then
            If _components IsNot Nothing Then
                _components.Dispose()
            End If
        End If
        ' The base Form disposes its child controls, so the picture boxes and the text box are
        ' freed here as well.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SearchForm))
        Me.txtSearchCode = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picTitaniumGP = New System.Windows.Forms.PictureBox
        Me.tmrSearch = New System.Windows.Forms.Timer(Me._components)
        Me.picSearchBtn = New System.Windows.Forms.PictureBox
        Me.Tooltip = New System.Windows.Forms.ToolTip(Me._components)
        Me.picKeepOnTop = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitaniumGP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearchBtn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picKeepOnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSearchCode
        '
        Me.txtSearchCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtSearchCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSearchCode.Font = New System.Drawing.Font(StringTable.ReadString(10651), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchCode.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSearchCode.Location = New System.Drawing.Point(16, 13)
        Me.txtSearchCode.Name = StringTable.ReadString(4045799)
        Me.txtSearchCode.Size = New System.Drawing.Size(221, 19)
        Me.txtSearchCode.TabIndex = 5
        Me.txtSearchCode.Text = StringTable.ReadString(4045826)
        Me.Tooltip.SetToolTip(Me.txtSearchCode, StringTable.ReadString(4045869))
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(257, 35)
        Me.PictureBox1.Name = StringTable.ReadString(17784)
        Me.PictureBox1.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        Me.Tooltip.SetToolTip(Me.PictureBox1, StringTable.ReadString(4046229))
        '
        'picTitaniumGP
        '
        Me.picTitaniumGP.BackColor = System.Drawing.Color.Transparent
        Me.picTitaniumGP.Location = New System.Drawing.Point(247, 2)
        Me.picTitaniumGP.Name = StringTable.ReadString(4046304)
        Me.picTitaniumGP.Size = New System.Drawing.Size(9, 41)
        Me.picTitaniumGP.TabIndex = 8
        Me.picTitaniumGP.TabStop = False
        '
        'tmrSearch
        '
        '
        'picSearchBtn
        '
        Me.picSearchBtn.BackColor = System.Drawing.Color.Transparent
        Me.picSearchBtn.Location = New System.Drawing.Point(256, 3)
        Me.picSearchBtn.Name = StringTable.ReadString(4046331)
        Me.picSearchBtn.Size = New System.Drawing.Size(30, 41)
        Me.picSearchBtn.TabIndex = 9
        Me.picSearchBtn.TabStop = False
        '
        'Tooltip
        '
        Me.Tooltip.ToolTipTitle = StringTable.ReadString(9819)
        '
        'picKeepOnTop
        '
        Me.picKeepOnTop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picKeepOnTop.BackColor = System.Drawing.Color.Transparent
        Me.picKeepOnTop.Image = ImageResources.UnChecked
        Me.picKeepOnTop.Location = New System.Drawing.Point(12, 36)
        Me.picKeepOnTop.Name = StringTable.ReadString(4046356)
        Me.picKeepOnTop.Size = New System.Drawing.Size(69, 10)
        Me.picKeepOnTop.TabIndex = 10
        Me.picKeepOnTop.TabStop = False
        '
        'SearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BackgroundImage = ImageResources.SearchBK
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(287, 46)
        Me.Controls.Add(Me.picKeepOnTop)
        Me.Controls.Add(Me.txtSearchCode)
        Me.Controls.Add(Me.picTitaniumGP)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picSearchBtn)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject(StringTable.ReadString(18336)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = StringTable.ReadString(4046381)
        Me.Text = StringTable.ReadString(3751981)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitaniumGP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearchBtn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picKeepOnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSearchCode As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picTitaniumGP As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' InitializeComponent sets no Interval, so the Windows Forms default of 100 milliseconds
    ''' applies once OnSearchCodeKeyUp enables the timer.
    ''' </summary>
    Friend WithEvents tmrSearch As System.Windows.Forms.Timer
    Friend WithEvents picSearchBtn As System.Windows.Forms.PictureBox
    Friend WithEvents Tooltip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Starts out showing the UnChecked image.
    ''' </summary>
    Friend WithEvents picKeepOnTop As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Each time the box gains focus, this handler restores the SearchBK background and may clear
    ''' the box. For example, "   " trims to an empty string and is cleared, while typed text such
    ''' as "abc" is kept with its current colour.
    ''' </summary>
    Private Sub OnSearchCodeGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchCode.GotFocus
        Me.BackgroundImage = ImageResources.SearchBK
        ' The placeholder text is cleared only if the user has not replaced it.
        If txtSearchCode.Text.Trim() = StringTable.ReadString(4045826) Or txtSearchCode.Text.Trim() = "" Then
            txtSearchCode.Text = ""
            txtSearchCode.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' A key release only records the event and its time and starts tmrSearch; the search itself is
    ''' not run here.
    ''' </summary>
    Public Sub OnSearchCodeKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchCode.KeyUp
        _lastKeyEvent = e
        _lastKeyTime = Now
        ' Enabling a timer that is already running does not restart its interval, so _lastKeyTime
        ' is the only record of when typing last happened.
        tmrSearch.Enabled = True
    End Sub
End Class
End Namespace
