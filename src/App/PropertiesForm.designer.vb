Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PropertiesForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PropertiesForm))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPropFormName = New System.Windows.Forms.TextBox()
        Me.tcProperties = New System.Windows.Forms.TabControl()
        Me.tabElastic = New System.Windows.Forms.TabPage()
        Me.lblEWValues = New System.Windows.Forms.Label()
        Me.lblEWKeys = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstSpecs = New System.Windows.Forms.ListView()
        Me.tabData = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.dgvFormData = New System.Windows.Forms.DataGridView()
        Me.tabProperties = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.propDynamics = New System.Windows.Forms.PropertyGrid()
        Me.tabTGPValidateSP = New System.Windows.Forms.TabPage()
        Me.btnProcessTGPValidateSP = New System.Windows.Forms.Button()
        Me.btn_TGPVal_Copy = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lstWindows = New System.Windows.Forms.ListBox()
        Me.chkIncludeAllWindows = New System.Windows.Forms.CheckBox()
        Me.rtfTGPValidate = New System.Windows.Forms.RichTextBox()
        Me.tabTGPValidateLine = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.rtfTGPValidateLine = New System.Windows.Forms.RichTextBox()
        Me.tabValidateHTTP = New System.Windows.Forms.TabPage()
        Me.rtbJSONforFlow = New System.Windows.Forms.RichTextBox()
        Me.lblJsonForFlow = New System.Windows.Forms.Label()
        Me.chkEnableFlow = New daltaDex.advCheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tcProperties.SuspendLayout()
        Me.tabElastic.SuspendLayout()
        Me.tabData.SuspendLayout()
        CType(Me.dgvFormData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabProperties.SuspendLayout()
        Me.tabTGPValidateSP.SuspendLayout()
        Me.tabTGPValidateLine.SuspendLayout()
        Me.tabValidateHTTP.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.Button1, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(Global.App.ImageResources.MenuCodeSml, System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Close"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.DexLabelProvider.SetLinkField(Me.Label1, "txtPropFormName")
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Form Name: "
        '
        'txtPropFormName
        '
        Me.txtPropFormName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPropFormName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPropFormName.Enabled = False
        Me.txtPropFormName.Location = New System.Drawing.Point(143, 42)
        Me.txtPropFormName.Name = "txtPropFormName"
        Me.txtPropFormName.Size = New System.Drawing.Size(201, 13)
        Me.txtPropFormName.TabIndex = 3
        '
        'tcProperties
        '
        Me.tcProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcProperties.Controls.Add(Me.tabElastic)
        Me.tcProperties.Controls.Add(Me.tabData)
        Me.tcProperties.Controls.Add(Me.tabProperties)
        Me.tcProperties.Controls.Add(Me.tabTGPValidateSP)
        Me.tcProperties.Controls.Add(Me.tabTGPValidateLine)
        Me.tcProperties.Controls.Add(Me.tabValidateHTTP)
        Me.tcProperties.Location = New System.Drawing.Point(0, 76)
        Me.tcProperties.Name = "tcProperties"
        Me.tcProperties.SelectedIndex = 0
        Me.tcProperties.Size = New System.Drawing.Size(565, 406)
        Me.tcProperties.TabIndex = 5
        '
        'tabElastic
        '
        Me.tabElastic.Controls.Add(Me.lblEWValues)
        Me.tabElastic.Controls.Add(Me.lblEWKeys)
        Me.tabElastic.Controls.Add(Me.Label2)
        Me.tabElastic.Controls.Add(Me.lstSpecs)
        Me.tabElastic.Location = New System.Drawing.Point(4, 22)
        Me.tabElastic.Name = "tabElastic"
        Me.tabElastic.Padding = New System.Windows.Forms.Padding(3)
        Me.tabElastic.Size = New System.Drawing.Size(557, 380)
        Me.tabElastic.TabIndex = 3
        Me.tabElastic.Text = "ElasticTrex Spec"
        Me.tabElastic.UseVisualStyleBackColor = True
        '
        'lblEWValues
        '
        Me.lblEWValues.AutoSize = True
        Me.lblEWValues.Location = New System.Drawing.Point(18, 62)
        Me.lblEWValues.Name = "lblEWValues"
        Me.lblEWValues.Size = New System.Drawing.Size(42, 13)
        Me.lblEWValues.TabIndex = 3
        Me.lblEWValues.Text = "Values:"
        '
        'lblEWKeys
        '
        Me.lblEWKeys.AutoSize = True
        Me.lblEWKeys.Location = New System.Drawing.Point(18, 37)
        Me.lblEWKeys.Name = "lblEWKeys"
        Me.lblEWKeys.Size = New System.Drawing.Size(33, 13)
        Me.lblEWKeys.TabIndex = 2
        Me.lblEWKeys.Text = "Keys:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(266, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Parameters that can be used with ElasticWindows:"
        '
        'lstSpecs
        '
        Me.lstSpecs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSpecs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstSpecs.HideSelection = False
        Me.lstSpecs.Location = New System.Drawing.Point(18, 94)
        Me.lstSpecs.Name = "lstSpecs"
        Me.lstSpecs.Size = New System.Drawing.Size(384, 260)
        Me.lstSpecs.TabIndex = 0
        Me.lstSpecs.UseCompatibleStateImageBehavior = False
        Me.lstSpecs.View = System.Windows.Forms.View.Details
        '
        'tabData
        '
        Me.tabData.AutoScroll = True
        Me.tabData.Controls.Add(Me.Label3)
        Me.tabData.Controls.Add(Me.btnSearch)
        Me.tabData.Controls.Add(Me.txtSearch)
        Me.tabData.Controls.Add(Me.dgvFormData)
        Me.tabData.Location = New System.Drawing.Point(4, 22)
        Me.tabData.Name = "tabData"
        Me.tabData.Padding = New System.Windows.Forms.Padding(3)
        Me.tabData.Size = New System.Drawing.Size(557, 380)
        Me.tabData.TabIndex = 1
        Me.tabData.Text = "Window Data"
        Me.tabData.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(15, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(520, 44)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Enter or hover value in form, then click visible window to find corresponding ele" & _
    "ments. (Selecting All Windows will find duplicates if present)"
        '
        'btnSearch
        '
        Me.btnSearch.Image = CType(Global.App.ImageResources.Field_Lookup, System.Drawing.Image)
        Me.btnSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSearch.Location = New System.Drawing.Point(169, 58)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(68, 22)
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.Text = "Find"
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(3, 59)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(166, 20)
        Me.txtSearch.TabIndex = 2
        '
        'dgvFormData
        '
        Me.dgvFormData.AllowUserToAddRows = False
        Me.dgvFormData.AllowUserToDeleteRows = False
        Me.dgvFormData.AllowUserToOrderColumns = True
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgvFormData.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvFormData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFormData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvFormData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFormData.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFormData.Location = New System.Drawing.Point(3, 85)
        Me.dgvFormData.Name = "dgvFormData"
        Me.dgvFormData.RowHeadersWidth = 62
        Me.dgvFormData.Size = New System.Drawing.Size(551, 292)
        Me.dgvFormData.TabIndex = 0
        '
        'tabProperties
        '
        Me.tabProperties.Controls.Add(Me.Label5)
        Me.tabProperties.Controls.Add(Me.propDynamics)
        Me.tabProperties.Location = New System.Drawing.Point(4, 22)
        Me.tabProperties.Name = "tabProperties"
        Me.tabProperties.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProperties.Size = New System.Drawing.Size(557, 380)
        Me.tabProperties.TabIndex = 0
        Me.tabProperties.Text = "Form Properties"
        Me.tabProperties.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(12, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(534, 29)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "The Properties List below is read-only. Errors in multi-instance environments can" & _
    " occur. Do not change any values."
        '
        'propDynamics
        '
        Me.propDynamics.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.propDynamics.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.propDynamics.LineColor = System.Drawing.SystemColors.ControlDark
        Me.propDynamics.Location = New System.Drawing.Point(3, 43)
        Me.propDynamics.Name = "propDynamics"
        Me.propDynamics.Size = New System.Drawing.Size(551, 334)
        Me.propDynamics.TabIndex = 5
        '
        'tabTGPValidateSP
        '
        Me.tabTGPValidateSP.Controls.Add(Me.btnProcessTGPValidateSP)
        Me.tabTGPValidateSP.Controls.Add(Me.btn_TGPVal_Copy)
        Me.tabTGPValidateSP.Controls.Add(Me.Label4)
        Me.tabTGPValidateSP.Controls.Add(Me.lstWindows)
        Me.tabTGPValidateSP.Controls.Add(Me.chkIncludeAllWindows)
        Me.tabTGPValidateSP.Controls.Add(Me.rtfTGPValidate)
        Me.tabTGPValidateSP.Location = New System.Drawing.Point(4, 22)
        Me.tabTGPValidateSP.Name = "tabTGPValidateSP"
        Me.tabTGPValidateSP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTGPValidateSP.Size = New System.Drawing.Size(557, 380)
        Me.tabTGPValidateSP.TabIndex = 2
        Me.tabTGPValidateSP.Text = "TGP_ValidateSharePoint"
        Me.tabTGPValidateSP.UseVisualStyleBackColor = True
        '
        'btnProcessTGPValidateSP
        '
        Me.btnProcessTGPValidateSP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcessTGPValidateSP.Location = New System.Drawing.Point(448, 48)
        Me.btnProcessTGPValidateSP.Name = "btnProcessTGPValidateSP"
        Me.btnProcessTGPValidateSP.Size = New System.Drawing.Size(97, 29)
        Me.btnProcessTGPValidateSP.TabIndex = 1
        Me.btnProcessTGPValidateSP.Text = "Process"
        Me.btnProcessTGPValidateSP.UseVisualStyleBackColor = True
        '
        'btn_TGPVal_Copy
        '
        Me.btn_TGPVal_Copy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_TGPVal_Copy.Image = CType(Global.App.ImageResources.Toolbar_Copy, System.Drawing.Image)
        Me.btn_TGPVal_Copy.Location = New System.Drawing.Point(399, 48)
        Me.btn_TGPVal_Copy.Name = "btn_TGPVal_Copy"
        Me.btn_TGPVal_Copy.Size = New System.Drawing.Size(43, 29)
        Me.btn_TGPVal_Copy.TabIndex = 5
        Me.btn_TGPVal_Copy.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(405, 40)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Select Window (In case of duplicates you will need to select a new form and invoke" & _
    " this again)"
        '
        'lstWindows
        '
        Me.lstWindows.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstWindows.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstWindows.FormattingEnabled = True
        Me.lstWindows.Location = New System.Drawing.Point(3, 49)
        Me.lstWindows.Name = "lstWindows"
        Me.lstWindows.Size = New System.Drawing.Size(348, 54)
        Me.lstWindows.TabIndex = 3
        '
        'chkIncludeAllWindows
        '
        Me.chkIncludeAllWindows.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeAllWindows.AutoSize = True
        Me.chkIncludeAllWindows.Location = New System.Drawing.Point(369, 78)
        Me.chkIncludeAllWindows.Name = "chkIncludeAllWindows"
        Me.chkIncludeAllWindows.Size = New System.Drawing.Size(176, 30)
        Me.chkIncludeAllWindows.TabIndex = 2
        Me.chkIncludeAllWindows.Text = "Include Window on all Lines"
        Me.chkIncludeAllWindows.UseVisualStyleBackColor = True
        '
        'rtfTGPValidate
        '
        Me.rtfTGPValidate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtfTGPValidate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfTGPValidate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfTGPValidate.Location = New System.Drawing.Point(3, 114)
        Me.rtfTGPValidate.Name = "rtfTGPValidate"
        Me.rtfTGPValidate.ReadOnly = True
        Me.rtfTGPValidate.Size = New System.Drawing.Size(551, 263)
        Me.rtfTGPValidate.TabIndex = 0
        Me.rtfTGPValidate.Text = ""
        '
        'tabTGPValidateLine
        '
        Me.tabTGPValidateLine.Controls.Add(Me.Button4)
        Me.tabTGPValidateLine.Controls.Add(Me.Label6)
        Me.tabTGPValidateLine.Controls.Add(Me.Button3)
        Me.tabTGPValidateLine.Controls.Add(Me.rtfTGPValidateLine)
        Me.tabTGPValidateLine.Location = New System.Drawing.Point(4, 22)
        Me.tabTGPValidateLine.Name = "tabTGPValidateLine"
        Me.tabTGPValidateLine.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTGPValidateLine.Size = New System.Drawing.Size(557, 380)
        Me.tabTGPValidateLine.TabIndex = 4
        Me.tabTGPValidateLine.Text = "TGP_ValidateSharePointLine"
        Me.tabTGPValidateLine.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = CType(Global.App.ImageResources.Toolbar_Copy, System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(269, 47)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(43, 29)
        Me.Button4.TabIndex = 8
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(405, 40)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Select Window (In case of duplicates you will need to select a new form and invoke" & _
    " this again)"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(448, 47)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 29)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Process"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'rtfTGPValidateLine
        '
        Me.rtfTGPValidateLine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtfTGPValidateLine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfTGPValidateLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtfTGPValidateLine.Location = New System.Drawing.Point(3, 110)
        Me.rtfTGPValidateLine.Name = "rtfTGPValidateLine"
        Me.rtfTGPValidateLine.ReadOnly = True
        Me.rtfTGPValidateLine.Size = New System.Drawing.Size(551, 263)
        Me.rtfTGPValidateLine.TabIndex = 5
        Me.rtfTGPValidateLine.Text = ""
        '
        'tabValidateHTTP
        '
        Me.tabValidateHTTP.Controls.Add(Me.rtbJSONforFlow)
        Me.tabValidateHTTP.Controls.Add(Me.lblJsonForFlow)
        Me.tabValidateHTTP.Controls.Add(Me.chkEnableFlow)
        Me.tabValidateHTTP.Controls.Add(Me.Label7)
        Me.tabValidateHTTP.Controls.Add(Me.Button5)
        Me.tabValidateHTTP.Controls.Add(Me.txtURL)
        Me.tabValidateHTTP.Location = New System.Drawing.Point(4, 22)
        Me.tabValidateHTTP.Name = "tabValidateHTTP"
        Me.tabValidateHTTP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabValidateHTTP.Size = New System.Drawing.Size(557, 380)
        Me.tabValidateHTTP.TabIndex = 5
        Me.tabValidateHTTP.Text = "ValidateHTTP"
        Me.tabValidateHTTP.UseVisualStyleBackColor = True
        '
        'rtbJSONforFlow
        '
        Me.rtbJSONforFlow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbJSONforFlow.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbJSONforFlow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbJSONforFlow.Location = New System.Drawing.Point(32, 187)
        Me.rtbJSONforFlow.Name = "rtbJSONforFlow"
        Me.rtbJSONforFlow.ReadOnly = True
        Me.rtbJSONforFlow.Size = New System.Drawing.Size(485, 190)
        Me.rtbJSONforFlow.TabIndex = 5
        Me.rtbJSONforFlow.Text = ""
        '
        'lblJsonForFlow
        '
        Me.lblJsonForFlow.Location = New System.Drawing.Point(40, 167)
        Me.lblJsonForFlow.Name = "lblJsonForFlow"
        Me.lblJsonForFlow.Size = New System.Drawing.Size(477, 17)
        Me.lblJsonForFlow.TabIndex = 4
        Me.lblJsonForFlow.Text = "Applicable for Graphit/SSIS/SharePoint Flows"
        '
        'chkEnableFlow
        '
        Me.chkEnableFlow.Checked = False
        Me.chkEnableFlow.DataSize = ""
        Me.chkEnableFlow.DataType = ""
        Me.chkEnableFlow.DefaultValue = ""
        Me.chkEnableFlow.Enabled1 = False
        Me.chkEnableFlow.FieldName = ""
        Me.chkEnableFlow.FromTab = ""
        Me.chkEnableFlow.FromTable = ""
        Me.chkEnableFlow.FromWindow = ""
        Me.chkEnableFlow.Label = "Enable ValidateHTTP (temp)"
        Me.chkEnableFlow.Location = New System.Drawing.Point(36, 19)
        Me.chkEnableFlow.Name = "chkEnableFlow"
        Me.chkEnableFlow.OrigValue = ""
        Me.chkEnableFlow.ShowAsReadOnly = False
        Me.chkEnableFlow.Size = New System.Drawing.Size(162, 18)
        Me.chkEnableFlow.SQLScript = ""
        Me.chkEnableFlow.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(33, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "URL Path"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(443, 19)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "Refresh"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(32, 67)
        Me.txtURL.Multiline = True
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(486, 84)
        Me.txtURL.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 485)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(570, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Location = New System.Drawing.Point(360, -1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'PropertiesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(570, 507)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tcProperties)
        Me.Controls.Add(Me.txtPropFormName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmProperties"
        Me.Text = "Titanium"
        Me.tcProperties.ResumeLayout(False)
        Me.tabElastic.ResumeLayout(False)
        Me.tabElastic.PerformLayout()
        Me.tabData.ResumeLayout(False)
        Me.tabData.PerformLayout()
        CType(Me.dgvFormData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProperties.ResumeLayout(False)
        Me.tabTGPValidateSP.ResumeLayout(False)
        Me.tabTGPValidateSP.PerformLayout()
        Me.tabTGPValidateLine.ResumeLayout(False)
        Me.tabValidateHTTP.ResumeLayout(False)
        Me.tabValidateHTTP.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPropFormName As System.Windows.Forms.TextBox
    Friend WithEvents tcProperties As System.Windows.Forms.TabControl
    Friend WithEvents tabProperties As System.Windows.Forms.TabPage
    Friend WithEvents propDynamics As System.Windows.Forms.PropertyGrid
    Friend WithEvents tabData As System.Windows.Forms.TabPage
    Friend WithEvents dgvFormData As System.Windows.Forms.DataGridView
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tabTGPValidateSP As System.Windows.Forms.TabPage
    Friend WithEvents rtfTGPValidate As System.Windows.Forms.RichTextBox
    Friend WithEvents lstWindows As System.Windows.Forms.ListBox
    Friend WithEvents chkIncludeAllWindows As System.Windows.Forms.CheckBox
    Friend WithEvents btnProcessTGPValidateSP As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tabElastic As System.Windows.Forms.TabPage
    Friend WithEvents lstSpecs As System.Windows.Forms.ListView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblEWKeys As System.Windows.Forms.Label
    Friend WithEvents tabTGPValidateLine As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents rtfTGPValidateLine As System.Windows.Forms.RichTextBox
    Friend WithEvents lblEWValues As System.Windows.Forms.Label
    Friend WithEvents btn_TGPVal_Copy As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents tabValidateHTTP As System.Windows.Forms.TabPage
    Friend WithEvents lblJsonForFlow As System.Windows.Forms.Label
    Friend WithEvents chkEnableFlow As daltaDex.advCheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents rtbJSONforFlow As System.Windows.Forms.RichTextBox
End Class
End Namespace
