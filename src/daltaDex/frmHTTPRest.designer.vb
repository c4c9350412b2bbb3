Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHTTPRest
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHTTPRest))
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnURLExpand = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.pnlJoin1 = New System.Windows.Forms.Panel()
        Me.pnlJoin2 = New System.Windows.Forms.Panel()
        Me.pnlJoin3 = New System.Windows.Forms.Panel()
        Me.pnlFilter4_2 = New System.Windows.Forms.Panel()
        Me.btnFind4_2 = New System.Windows.Forms.Button()
        Me.txtFilter4_2 = New System.Windows.Forms.TextBox()
        Me.pnlFilter3_2 = New System.Windows.Forms.Panel()
        Me.btnFind3_2 = New System.Windows.Forms.Button()
        Me.txtFilter3_2 = New System.Windows.Forms.TextBox()
        Me.pnlFilter2_2 = New System.Windows.Forms.Panel()
        Me.btnFind2_2 = New System.Windows.Forms.Button()
        Me.txtFilter2_2 = New System.Windows.Forms.TextBox()
        Me.pnlFilter1_2 = New System.Windows.Forms.Panel()
        Me.btnFind1_2 = New System.Windows.Forms.Button()
        Me.txtFilter1_2 = New System.Windows.Forms.TextBox()
        Me.pnlFilter4 = New System.Windows.Forms.Panel()
        Me.btnFind4 = New System.Windows.Forms.Button()
        Me.txtFilter4 = New System.Windows.Forms.TextBox()
        Me.pnlFilter3 = New System.Windows.Forms.Panel()
        Me.btnFind3 = New System.Windows.Forms.Button()
        Me.txtFilter3 = New System.Windows.Forms.TextBox()
        Me.pnlFilter2 = New System.Windows.Forms.Panel()
        Me.btnFind2 = New System.Windows.Forms.Button()
        Me.txtFilter2 = New System.Windows.Forms.TextBox()
        Me.pnlFilter1 = New System.Windows.Forms.Panel()
        Me.btnFind1 = New System.Windows.Forms.Button()
        Me.txtFilter1 = New System.Windows.Forms.TextBox()
        Me.cmbWO_Field4_2 = New System.Windows.Forms.ComboBox()
        Me.cmbWO_Field3_2 = New System.Windows.Forms.ComboBox()
        Me.cmbWO_Field2_2 = New System.Windows.Forms.ComboBox()
        Me.cmbWO_Field1_2 = New System.Windows.Forms.ComboBox()
        Me.chkFieldComp4 = New System.Windows.Forms.CheckBox()
        Me.chkFieldComp3 = New System.Windows.Forms.CheckBox()
        Me.chkFieldComp2 = New System.Windows.Forms.CheckBox()
        Me.chkFieldComp1 = New System.Windows.Forms.CheckBox()
        Me.cmbWO_Field4 = New System.Windows.Forms.ComboBox()
        Me.cmbWO_Field3 = New System.Windows.Forms.ComboBox()
        Me.cmbWO_Field2 = New System.Windows.Forms.ComboBox()
        Me.cmbWO_Field1 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter4 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter3 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter2 = New System.Windows.Forms.ComboBox()
        Me.cmbFilter1 = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.pnlFilter4_2.SuspendLayout()
        Me.pnlFilter3_2.SuspendLayout()
        Me.pnlFilter2_2.SuspendLayout()
        Me.pnlFilter1_2.SuspendLayout()
        Me.pnlFilter4.SuspendLayout()
        Me.pnlFilter3.SuspendLayout()
        Me.pnlFilter2.SuspendLayout()
        Me.pnlFilter1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(122, 23)
        Me.txtURL.Margin = New System.Windows.Forms.Padding(2)
        Me.txtURL.Multiline = True
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(373, 55)
        Me.txtURL.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Webservice URL"
        '
        'btnURLExpand
        '
        Me.btnURLExpand.Location = New System.Drawing.Point(499, 26)
        Me.btnURLExpand.Name = "btnURLExpand"
        Me.btnURLExpand.Size = New System.Drawing.Size(28, 23)
        Me.btnURLExpand.TabIndex = 2
        Me.btnURLExpand.Text = "..."
        Me.btnURLExpand.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnURLExpand.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.pnlJoin3)
        Me.GroupBox1.Controls.Add(Me.pnlJoin2)
        Me.GroupBox1.Controls.Add(Me.pnlJoin1)
        Me.GroupBox1.Controls.Add(Me.pnlFilter4_2)
        Me.GroupBox1.Controls.Add(Me.pnlFilter3_2)
        Me.GroupBox1.Controls.Add(Me.pnlFilter2_2)
        Me.GroupBox1.Controls.Add(Me.pnlFilter1_2)
        Me.GroupBox1.Controls.Add(Me.pnlFilter4)
        Me.GroupBox1.Controls.Add(Me.pnlFilter3)
        Me.GroupBox1.Controls.Add(Me.pnlFilter2)
        Me.GroupBox1.Controls.Add(Me.pnlFilter1)
        Me.GroupBox1.Controls.Add(Me.cmbWO_Field4_2)
        Me.GroupBox1.Controls.Add(Me.cmbWO_Field3_2)
        Me.GroupBox1.Controls.Add(Me.cmbWO_Field2_2)
        Me.GroupBox1.Controls.Add(Me.cmbWO_Field1_2)
        Me.GroupBox1.Controls.Add(Me.chkFieldComp4)
        Me.GroupBox1.Controls.Add(Me.chkFieldComp3)
        Me.GroupBox1.Controls.Add(Me.chkFieldComp2)
        Me.GroupBox1.Controls.Add(Me.chkFieldComp1)
        Me.GroupBox1.Controls.Add(Me.cmbWO_Field4)
        Me.GroupBox1.Controls.Add(Me.cmbWO_Field3)
        Me.GroupBox1.Controls.Add(Me.cmbWO_Field2)
        Me.GroupBox1.Controls.Add(Me.cmbWO_Field1)
        Me.GroupBox1.Controls.Add(Me.cmbFilter4)
        Me.GroupBox1.Controls.Add(Me.cmbFilter3)
        Me.GroupBox1.Controls.Add(Me.cmbFilter2)
        Me.GroupBox1.Controls.Add(Me.cmbFilter1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(18, 87)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(656, 255)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Do not enter critieria for all records."
        Me.GroupBox1.Visible = False
        '
        'pnlJoin1
        '
        Me.pnlJoin1.Controls.Add(Me.RadioButton2)
        Me.pnlJoin1.Controls.Add(Me.RadioButton1)
        Me.pnlJoin1.Location = New System.Drawing.Point(7, 79)
        Me.pnlJoin1.Name = "pnlJoin1"
        Me.pnlJoin1.Size = New System.Drawing.Size(80, 20)
        Me.pnlJoin1.TabIndex = 49
        '
        'pnlJoin2
        '
        Me.pnlJoin2.Controls.Add(Me.RadioButton3)
        Me.pnlJoin2.Controls.Add(Me.RadioButton4)
        Me.pnlJoin2.Location = New System.Drawing.Point(7, 134)
        Me.pnlJoin2.Name = "pnlJoin2"
        Me.pnlJoin2.Size = New System.Drawing.Size(80, 20)
        Me.pnlJoin2.TabIndex = 50
        '
        'pnlJoin3
        '
        Me.pnlJoin3.Controls.Add(Me.RadioButton5)
        Me.pnlJoin3.Controls.Add(Me.RadioButton6)
        Me.pnlJoin3.Location = New System.Drawing.Point(7, 189)
        Me.pnlJoin3.Name = "pnlJoin3"
        Me.pnlJoin3.Size = New System.Drawing.Size(80, 20)
        Me.pnlJoin3.TabIndex = 51
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(42, 0)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton5.TabIndex = 48
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "And"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(44, 17)
        Me.RadioButton6.TabIndex = 47
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Join"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(42, 0)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton3.TabIndex = 46
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "And"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(44, 17)
        Me.RadioButton4.TabIndex = 45
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Join"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(42, 0)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton2.TabIndex = 44
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "And"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(0, 0)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(44, 17)
        Me.RadioButton1.TabIndex = 43
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Join"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'pnlFilter4_2
        '
        Me.pnlFilter4_2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlFilter4_2.Controls.Add(Me.btnFind4_2)
        Me.pnlFilter4_2.Controls.Add(Me.txtFilter4_2)
        Me.pnlFilter4_2.Location = New System.Drawing.Point(416, 219)
        Me.pnlFilter4_2.Name = "pnlFilter4_2"
        Me.pnlFilter4_2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFilter4_2.Size = New System.Drawing.Size(170, 23)
        Me.pnlFilter4_2.TabIndex = 42
        Me.pnlFilter4_2.Visible = False
        '
        'btnFind4_2
        '
        Me.btnFind4_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind4_2.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind4_2.Enabled = False
        Me.btnFind4_2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind4_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind4_2.Image = CType(resources.GetObject("btnFind4_2.Image"), System.Drawing.Image)
        Me.btnFind4_2.Location = New System.Drawing.Point(145, 0)
        Me.btnFind4_2.Name = "btnFind4_2"
        Me.btnFind4_2.Size = New System.Drawing.Size(22, 23)
        Me.btnFind4_2.TabIndex = 12
        Me.btnFind4_2.UseVisualStyleBackColor = False
        '
        'txtFilter4_2
        '
        Me.txtFilter4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilter4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter4_2.Location = New System.Drawing.Point(1, 1)
        Me.txtFilter4_2.Name = "txtFilter4_2"
        Me.txtFilter4_2.Size = New System.Drawing.Size(140, 21)
        Me.txtFilter4_2.TabIndex = 14
        '
        'pnlFilter3_2
        '
        Me.pnlFilter3_2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlFilter3_2.Controls.Add(Me.btnFind3_2)
        Me.pnlFilter3_2.Controls.Add(Me.txtFilter3_2)
        Me.pnlFilter3_2.Location = New System.Drawing.Point(416, 158)
        Me.pnlFilter3_2.Name = "pnlFilter3_2"
        Me.pnlFilter3_2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFilter3_2.Size = New System.Drawing.Size(170, 23)
        Me.pnlFilter3_2.TabIndex = 41
        Me.pnlFilter3_2.Visible = False
        '
        'btnFind3_2
        '
        Me.btnFind3_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind3_2.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind3_2.Enabled = False
        Me.btnFind3_2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind3_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind3_2.Image = CType(resources.GetObject("btnFind3_2.Image"), System.Drawing.Image)
        Me.btnFind3_2.Location = New System.Drawing.Point(145, 0)
        Me.btnFind3_2.Name = "btnFind3_2"
        Me.btnFind3_2.Size = New System.Drawing.Size(22, 23)
        Me.btnFind3_2.TabIndex = 12
        Me.btnFind3_2.UseVisualStyleBackColor = False
        '
        'txtFilter3_2
        '
        Me.txtFilter3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilter3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter3_2.Location = New System.Drawing.Point(1, 1)
        Me.txtFilter3_2.Name = "txtFilter3_2"
        Me.txtFilter3_2.Size = New System.Drawing.Size(140, 21)
        Me.txtFilter3_2.TabIndex = 14
        '
        'pnlFilter2_2
        '
        Me.pnlFilter2_2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlFilter2_2.Controls.Add(Me.btnFind2_2)
        Me.pnlFilter2_2.Controls.Add(Me.txtFilter2_2)
        Me.pnlFilter2_2.Location = New System.Drawing.Point(416, 101)
        Me.pnlFilter2_2.Name = "pnlFilter2_2"
        Me.pnlFilter2_2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFilter2_2.Size = New System.Drawing.Size(170, 23)
        Me.pnlFilter2_2.TabIndex = 40
        Me.pnlFilter2_2.Visible = False
        '
        'btnFind2_2
        '
        Me.btnFind2_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind2_2.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind2_2.Enabled = False
        Me.btnFind2_2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind2_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind2_2.Image = CType(resources.GetObject("btnFind2_2.Image"), System.Drawing.Image)
        Me.btnFind2_2.Location = New System.Drawing.Point(145, 0)
        Me.btnFind2_2.Name = "btnFind2_2"
        Me.btnFind2_2.Size = New System.Drawing.Size(22, 23)
        Me.btnFind2_2.TabIndex = 12
        Me.btnFind2_2.UseVisualStyleBackColor = False
        '
        'txtFilter2_2
        '
        Me.txtFilter2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilter2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter2_2.Location = New System.Drawing.Point(1, 1)
        Me.txtFilter2_2.Name = "txtFilter2_2"
        Me.txtFilter2_2.Size = New System.Drawing.Size(140, 21)
        Me.txtFilter2_2.TabIndex = 14
        '
        'pnlFilter1_2
        '
        Me.pnlFilter1_2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlFilter1_2.Controls.Add(Me.btnFind1_2)
        Me.pnlFilter1_2.Controls.Add(Me.txtFilter1_2)
        Me.pnlFilter1_2.Location = New System.Drawing.Point(416, 48)
        Me.pnlFilter1_2.Name = "pnlFilter1_2"
        Me.pnlFilter1_2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFilter1_2.Size = New System.Drawing.Size(170, 23)
        Me.pnlFilter1_2.TabIndex = 39
        Me.pnlFilter1_2.Visible = False
        '
        'btnFind1_2
        '
        Me.btnFind1_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind1_2.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind1_2.Enabled = False
        Me.btnFind1_2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind1_2.Image = CType(resources.GetObject("btnFind1_2.Image"), System.Drawing.Image)
        Me.btnFind1_2.Location = New System.Drawing.Point(145, 0)
        Me.btnFind1_2.Name = "btnFind1_2"
        Me.btnFind1_2.Size = New System.Drawing.Size(22, 23)
        Me.btnFind1_2.TabIndex = 12
        Me.btnFind1_2.UseVisualStyleBackColor = False
        '
        'txtFilter1_2
        '
        Me.txtFilter1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilter1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter1_2.Location = New System.Drawing.Point(1, 1)
        Me.txtFilter1_2.Name = "txtFilter1_2"
        Me.txtFilter1_2.Size = New System.Drawing.Size(140, 21)
        Me.txtFilter1_2.TabIndex = 14
        '
        'pnlFilter4
        '
        Me.pnlFilter4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlFilter4.Controls.Add(Me.btnFind4)
        Me.pnlFilter4.Controls.Add(Me.txtFilter4)
        Me.pnlFilter4.Location = New System.Drawing.Point(416, 186)
        Me.pnlFilter4.Name = "pnlFilter4"
        Me.pnlFilter4.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFilter4.Size = New System.Drawing.Size(170, 23)
        Me.pnlFilter4.TabIndex = 39
        '
        'btnFind4
        '
        Me.btnFind4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind4.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind4.Enabled = False
        Me.btnFind4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind4.Image = CType(resources.GetObject("btnFind4.Image"), System.Drawing.Image)
        Me.btnFind4.Location = New System.Drawing.Point(144, 0)
        Me.btnFind4.Name = "btnFind4"
        Me.btnFind4.Size = New System.Drawing.Size(22, 23)
        Me.btnFind4.TabIndex = 30
        Me.btnFind4.UseVisualStyleBackColor = False
        '
        'txtFilter4
        '
        Me.txtFilter4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter4.Location = New System.Drawing.Point(1, 1)
        Me.txtFilter4.Name = "txtFilter4"
        Me.txtFilter4.Size = New System.Drawing.Size(140, 14)
        Me.txtFilter4.TabIndex = 29
        '
        'pnlFilter3
        '
        Me.pnlFilter3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlFilter3.Controls.Add(Me.btnFind3)
        Me.pnlFilter3.Controls.Add(Me.txtFilter3)
        Me.pnlFilter3.Location = New System.Drawing.Point(416, 131)
        Me.pnlFilter3.Name = "pnlFilter3"
        Me.pnlFilter3.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFilter3.Size = New System.Drawing.Size(170, 23)
        Me.pnlFilter3.TabIndex = 39
        '
        'btnFind3
        '
        Me.btnFind3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind3.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind3.Enabled = False
        Me.btnFind3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind3.Image = CType(resources.GetObject("btnFind3.Image"), System.Drawing.Image)
        Me.btnFind3.Location = New System.Drawing.Point(145, 0)
        Me.btnFind3.Name = "btnFind3"
        Me.btnFind3.Size = New System.Drawing.Size(22, 23)
        Me.btnFind3.TabIndex = 23
        Me.btnFind3.UseVisualStyleBackColor = False
        '
        'txtFilter3
        '
        Me.txtFilter3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter3.Location = New System.Drawing.Point(1, 1)
        Me.txtFilter3.Name = "txtFilter3"
        Me.txtFilter3.Size = New System.Drawing.Size(140, 14)
        Me.txtFilter3.TabIndex = 22
        '
        'pnlFilter2
        '
        Me.pnlFilter2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlFilter2.Controls.Add(Me.btnFind2)
        Me.pnlFilter2.Controls.Add(Me.txtFilter2)
        Me.pnlFilter2.Location = New System.Drawing.Point(416, 76)
        Me.pnlFilter2.Name = "pnlFilter2"
        Me.pnlFilter2.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFilter2.Size = New System.Drawing.Size(170, 23)
        Me.pnlFilter2.TabIndex = 39
        '
        'btnFind2
        '
        Me.btnFind2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind2.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind2.Enabled = False
        Me.btnFind2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind2.Image = CType(resources.GetObject("btnFind2.Image"), System.Drawing.Image)
        Me.btnFind2.Location = New System.Drawing.Point(145, 0)
        Me.btnFind2.Name = "btnFind2"
        Me.btnFind2.Size = New System.Drawing.Size(22, 23)
        Me.btnFind2.TabIndex = 18
        Me.btnFind2.UseVisualStyleBackColor = False
        '
        'txtFilter2
        '
        Me.txtFilter2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter2.Location = New System.Drawing.Point(1, 1)
        Me.txtFilter2.Name = "txtFilter2"
        Me.txtFilter2.Size = New System.Drawing.Size(140, 14)
        Me.txtFilter2.TabIndex = 17
        '
        'pnlFilter1
        '
        Me.pnlFilter1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlFilter1.Controls.Add(Me.btnFind1)
        Me.pnlFilter1.Controls.Add(Me.txtFilter1)
        Me.pnlFilter1.Location = New System.Drawing.Point(416, 21)
        Me.pnlFilter1.Name = "pnlFilter1"
        Me.pnlFilter1.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFilter1.Size = New System.Drawing.Size(170, 23)
        Me.pnlFilter1.TabIndex = 38
        '
        'btnFind1
        '
        Me.btnFind1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFind1.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind1.Enabled = False
        Me.btnFind1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind1.Image = CType(resources.GetObject("btnFind1.Image"), System.Drawing.Image)
        Me.btnFind1.Location = New System.Drawing.Point(145, 0)
        Me.btnFind1.Name = "btnFind1"
        Me.btnFind1.Size = New System.Drawing.Size(22, 23)
        Me.btnFind1.TabIndex = 12
        Me.btnFind1.UseVisualStyleBackColor = False
        '
        'txtFilter1
        '
        Me.txtFilter1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFilter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFilter1.Location = New System.Drawing.Point(1, 1)
        Me.txtFilter1.Name = "txtFilter1"
        Me.txtFilter1.Size = New System.Drawing.Size(140, 14)
        Me.txtFilter1.TabIndex = 10
        '
        'cmbWO_Field4_2
        '
        Me.cmbWO_Field4_2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWO_Field4_2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWO_Field4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWO_Field4_2.FormattingEnabled = True
        Me.cmbWO_Field4_2.Location = New System.Drawing.Point(417, 186)
        Me.cmbWO_Field4_2.Name = "cmbWO_Field4_2"
        Me.cmbWO_Field4_2.Size = New System.Drawing.Size(170, 23)
        Me.cmbWO_Field4_2.TabIndex = 31
        Me.cmbWO_Field4_2.Visible = False
        '
        'cmbWO_Field3_2
        '
        Me.cmbWO_Field3_2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWO_Field3_2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWO_Field3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWO_Field3_2.FormattingEnabled = True
        Me.cmbWO_Field3_2.Location = New System.Drawing.Point(418, 130)
        Me.cmbWO_Field3_2.Name = "cmbWO_Field3_2"
        Me.cmbWO_Field3_2.Size = New System.Drawing.Size(170, 23)
        Me.cmbWO_Field3_2.TabIndex = 24
        Me.cmbWO_Field3_2.Visible = False
        '
        'cmbWO_Field2_2
        '
        Me.cmbWO_Field2_2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWO_Field2_2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWO_Field2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWO_Field2_2.FormattingEnabled = True
        Me.cmbWO_Field2_2.Location = New System.Drawing.Point(419, 75)
        Me.cmbWO_Field2_2.Name = "cmbWO_Field2_2"
        Me.cmbWO_Field2_2.Size = New System.Drawing.Size(170, 23)
        Me.cmbWO_Field2_2.TabIndex = 17
        Me.cmbWO_Field2_2.Visible = False
        '
        'cmbWO_Field1_2
        '
        Me.cmbWO_Field1_2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWO_Field1_2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWO_Field1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWO_Field1_2.FormattingEnabled = True
        Me.cmbWO_Field1_2.Items.AddRange(New Object() {"SOPNUMBE", "DOCDATE", "CUSTNMBR", "CMMTTEXT", "MRKDNAMT", "TOTAL", "LOCNCODE"})
        Me.cmbWO_Field1_2.Location = New System.Drawing.Point(416, 21)
        Me.cmbWO_Field1_2.Name = "cmbWO_Field1_2"
        Me.cmbWO_Field1_2.Size = New System.Drawing.Size(170, 23)
        Me.cmbWO_Field1_2.TabIndex = 11
        Me.cmbWO_Field1_2.Visible = False
        '
        'chkFieldComp4
        '
        Me.chkFieldComp4.AutoSize = True
        Me.chkFieldComp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFieldComp4.Location = New System.Drawing.Point(104, 215)
        Me.chkFieldComp4.Name = "chkFieldComp4"
        Me.chkFieldComp4.Size = New System.Drawing.Size(106, 17)
        Me.chkFieldComp4.TabIndex = 32
        Me.chkFieldComp4.Text = "tdFunctionNames"
        Me.chkFieldComp4.UseVisualStyleBackColor = True
        '
        'chkFieldComp3
        '
        Me.chkFieldComp3.AutoSize = True
        Me.chkFieldComp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFieldComp3.Location = New System.Drawing.Point(104, 158)
        Me.chkFieldComp3.Name = "chkFieldComp3"
        Me.chkFieldComp3.Size = New System.Drawing.Size(106, 17)
        Me.chkFieldComp3.TabIndex = 25
        Me.chkFieldComp3.Text = "tdFunctionNames"
        Me.chkFieldComp3.UseVisualStyleBackColor = True
        '
        'chkFieldComp2
        '
        Me.chkFieldComp2.AutoSize = True
        Me.chkFieldComp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFieldComp2.Location = New System.Drawing.Point(104, 101)
        Me.chkFieldComp2.Name = "chkFieldComp2"
        Me.chkFieldComp2.Size = New System.Drawing.Size(106, 17)
        Me.chkFieldComp2.TabIndex = 18
        Me.chkFieldComp2.Text = "tdFunctionNames"
        Me.chkFieldComp2.UseVisualStyleBackColor = True
        '
        'chkFieldComp1
        '
        Me.chkFieldComp1.AutoSize = True
        Me.chkFieldComp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFieldComp1.Location = New System.Drawing.Point(104, 48)
        Me.chkFieldComp1.Name = "chkFieldComp1"
        Me.chkFieldComp1.Size = New System.Drawing.Size(106, 17)
        Me.chkFieldComp1.TabIndex = 13
        Me.chkFieldComp1.Text = "tdFunctionNames"
        Me.chkFieldComp1.UseVisualStyleBackColor = True
        '
        'cmbWO_Field4
        '
        Me.cmbWO_Field4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWO_Field4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWO_Field4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWO_Field4.FormattingEnabled = True
        Me.cmbWO_Field4.Location = New System.Drawing.Point(104, 186)
        Me.cmbWO_Field4.Name = "cmbWO_Field4"
        Me.cmbWO_Field4.Size = New System.Drawing.Size(185, 23)
        Me.cmbWO_Field4.TabIndex = 27
        '
        'cmbWO_Field3
        '
        Me.cmbWO_Field3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWO_Field3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWO_Field3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWO_Field3.FormattingEnabled = True
        Me.cmbWO_Field3.Location = New System.Drawing.Point(104, 131)
        Me.cmbWO_Field3.Name = "cmbWO_Field3"
        Me.cmbWO_Field3.Size = New System.Drawing.Size(185, 23)
        Me.cmbWO_Field3.TabIndex = 20
        '
        'cmbWO_Field2
        '
        Me.cmbWO_Field2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWO_Field2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWO_Field2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWO_Field2.FormattingEnabled = True
        Me.cmbWO_Field2.Location = New System.Drawing.Point(104, 76)
        Me.cmbWO_Field2.Name = "cmbWO_Field2"
        Me.cmbWO_Field2.Size = New System.Drawing.Size(185, 23)
        Me.cmbWO_Field2.TabIndex = 15
        '
        'cmbWO_Field1
        '
        Me.cmbWO_Field1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbWO_Field1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbWO_Field1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWO_Field1.FormattingEnabled = True
        Me.cmbWO_Field1.Items.AddRange(New Object() {"SOPNUMBE", "DOCDATE", "CUSTNMBR", "CMMTTEXT", "MRKDNAMT", "TOTAL", "LOCNCODE"})
        Me.cmbWO_Field1.Location = New System.Drawing.Point(104, 21)
        Me.cmbWO_Field1.Name = "cmbWO_Field1"
        Me.cmbWO_Field1.Size = New System.Drawing.Size(185, 23)
        Me.cmbWO_Field1.TabIndex = 8
        '
        'cmbFilter4
        '
        Me.cmbFilter4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFilter4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFilter4.FormattingEnabled = True
        Me.cmbFilter4.Items.AddRange(New Object() {"Comes", "Is", "Starts", "Ends", "Contains", ">", "<", "Does not start"})
        Me.cmbFilter4.Location = New System.Drawing.Point(312, 186)
        Me.cmbFilter4.Name = "cmbFilter4"
        Me.cmbFilter4.Size = New System.Drawing.Size(77, 23)
        Me.cmbFilter4.TabIndex = 28
        '
        'cmbFilter3
        '
        Me.cmbFilter3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbFilter3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFilter3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFilter3.FormattingEnabled = True
        Me.cmbFilter3.Items.AddRange(New Object() {"Comes", "Is", "Starts", "Ends", "Contains", ">", "<", "Does not start"})
        Me.cmbFilter3.Location = New System.Drawing.Point(312, 131)
        Me.cmbFilter3.Name = "cmbFilter3"
        Me.cmbFilter3.Size = New System.Drawing.Size(77, 23)
        Me.cmbFilter3.TabIndex = 21
        '
        'cmbFilter2
        '
        Me.cmbFilter2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cmbFilter2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFilter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFilter2.FormattingEnabled = True
        Me.cmbFilter2.Items.AddRange(New Object() {"Comes", "Is", "Starts", "Ends", "Contains", ">", "<", "Does not start"})
        Me.cmbFilter2.Location = New System.Drawing.Point(313, 76)
        Me.cmbFilter2.Name = "cmbFilter2"
        Me.cmbFilter2.Size = New System.Drawing.Size(77, 23)
        Me.cmbFilter2.TabIndex = 16
        '
        'cmbFilter1
        '
        Me.cmbFilter1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbFilter1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbFilter1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFilter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFilter1.FormattingEnabled = True
        Me.cmbFilter1.Items.AddRange(New Object() {"Comes", "Is", "Starts", "Ends", "Contains", ">", "<", "Does not start"})
        Me.cmbFilter1.Location = New System.Drawing.Point(312, 21)
        Me.cmbFilter1.Name = "cmbFilter1"
        Me.cmbFilter1.Size = New System.Drawing.Size(77, 23)
        Me.cmbFilter1.TabIndex = 9
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(599, 14)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 35)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Edit"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(599, 55)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Location = New System.Drawing.Point(22, 356)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(651, 101)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Enter your paramaters using this syntax: XYZ='ABC' (each paramater must be on its" & _
            " own line or seperated by a & symbol)"
        Me.GroupBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(18, 24)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(616, 65)
        Me.TextBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(120, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Name your HTTP service your request expects (casing matters)"
        '
        'frmHTTPRest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(686, 480)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnURLExpand)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtURL)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmHTTPRest"
        Me.Text = "Edit HTTP Rest GET parameters"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlFilter4_2.ResumeLayout(False)
        Me.pnlFilter4_2.PerformLayout()
        Me.pnlFilter3_2.ResumeLayout(False)
        Me.pnlFilter3_2.PerformLayout()
        Me.pnlFilter2_2.ResumeLayout(False)
        Me.pnlFilter2_2.PerformLayout()
        Me.pnlFilter1_2.ResumeLayout(False)
        Me.pnlFilter1_2.PerformLayout()
        Me.pnlFilter4.ResumeLayout(False)
        Me.pnlFilter4.PerformLayout()
        Me.pnlFilter3.ResumeLayout(False)
        Me.pnlFilter3.PerformLayout()
        Me.pnlFilter2.ResumeLayout(False)
        Me.pnlFilter2.PerformLayout()
        Me.pnlFilter1.ResumeLayout(False)
        Me.pnlFilter1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnURLExpand As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlFilter4_2 As System.Windows.Forms.Panel
    Friend WithEvents btnFind4_2 As System.Windows.Forms.Button
    Friend WithEvents txtFilter4_2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlFilter3_2 As System.Windows.Forms.Panel
    Friend WithEvents btnFind3_2 As System.Windows.Forms.Button
    Friend WithEvents txtFilter3_2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlFilter2_2 As System.Windows.Forms.Panel
    Friend WithEvents btnFind2_2 As System.Windows.Forms.Button
    Friend WithEvents txtFilter2_2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlFilter1_2 As System.Windows.Forms.Panel
    Friend WithEvents btnFind1_2 As System.Windows.Forms.Button
    Friend WithEvents txtFilter1_2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlFilter4 As System.Windows.Forms.Panel
    Friend WithEvents btnFind4 As System.Windows.Forms.Button
    Friend WithEvents txtFilter4 As System.Windows.Forms.TextBox
    Friend WithEvents pnlFilter3 As System.Windows.Forms.Panel
    Friend WithEvents btnFind3 As System.Windows.Forms.Button
    Friend WithEvents txtFilter3 As System.Windows.Forms.TextBox
    Friend WithEvents pnlFilter2 As System.Windows.Forms.Panel
    Friend WithEvents btnFind2 As System.Windows.Forms.Button
    Friend WithEvents txtFilter2 As System.Windows.Forms.TextBox
    Friend WithEvents pnlFilter1 As System.Windows.Forms.Panel
    Friend WithEvents btnFind1 As System.Windows.Forms.Button
    Friend WithEvents txtFilter1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbWO_Field4_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWO_Field3_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWO_Field2_2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWO_Field1_2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkFieldComp4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFieldComp3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFieldComp2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFieldComp1 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbWO_Field4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWO_Field3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWO_Field2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWO_Field1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFilter1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlJoin1 As System.Windows.Forms.Panel
    Friend WithEvents pnlJoin2 As System.Windows.Forms.Panel
    Friend WithEvents pnlJoin3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
