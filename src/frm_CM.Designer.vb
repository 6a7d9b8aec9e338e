Partial Class frm_CM
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        ' The buttons with a 12 pt 標楷體 caption are 29 px high: Mono draws no caption on a button
        ' lower than the caption's line height plus 8 px.
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.txtQuery2Auto = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.dgvKeyword = New System.Windows.Forms.DataGridView
        Me.tabControl1 = New System.Windows.Forms.TabControl
        Me.Button7 = New System.Windows.Forms.Button
        Me.btnKeyword = New System.Windows.Forms.Button
        Me.txtKeyword = New System.Windows.Forms.TextBox
        Me.txtQuery3 = New System.Windows.Forms.TextBox
        Me.btnQuery3 = New System.Windows.Forms.Button
        Me.trvIndex3 = New System.Windows.Forms.TreeView
        Me.GrpResult3 = New System.Windows.Forms.GroupBox
        Me.txtCode3 = New System.Windows.Forms.TextBox
        Me.labCode3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.labCodeFlag3 = New System.Windows.Forms.Label
        Me.txtDesc3 = New System.Windows.Forms.RichTextBox
        Me.labCodeFlag3_1 = New System.Windows.Forms.Label
        Me.cboCodeFlag3 = New System.Windows.Forms.ComboBox
        Me.lblCodeFlag3 = New System.Windows.Forms.Label
        Me.txtin3 = New System.Windows.Forms.TextBox
        Me.txtex13 = New System.Windows.Forms.TextBox
        Me.txtex23 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.txtQuery3Auto = New System.Windows.Forms.TextBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button4 = New System.Windows.Forms.Button
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.txtCode2 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.labCodeFlag2 = New System.Windows.Forms.Label
        Me.txtDesc2 = New System.Windows.Forms.RichTextBox
        Me.cboCodeFlag2 = New System.Windows.Forms.ComboBox
        Me.lblCodeFlag2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnKeyword2 = New System.Windows.Forms.Button
        Me.txtKeyword2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.dgvKeyword2 = New System.Windows.Forms.DataGridView
        Me.Label22 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Rab9 = New System.Windows.Forms.RadioButton
        Me.Rab10 = New System.Windows.Forms.RadioButton
        Me.Button2 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Label26 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.txtin2 = New System.Windows.Forms.TextBox
        Me.txtex12 = New System.Windows.Forms.TextBox
        Me.dgvCM2 = New System.Windows.Forms.DataGridView
        Me.trvIndex2 = New System.Windows.Forms.TreeView
        Me.txtex22 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.btnQuery2 = New System.Windows.Forms.Button
        Me.txtQuery2 = New System.Windows.Forms.TextBox
        Me.txtQuery4 = New System.Windows.Forms.TextBox
        Me.btnQuery4 = New System.Windows.Forms.Button
        Me.trvIndex4 = New System.Windows.Forms.TreeView
        Me.dgvCM4 = New System.Windows.Forms.DataGridView
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.txtCode4 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.labCodeFlag4 = New System.Windows.Forms.Label
        Me.txtDesc4 = New System.Windows.Forms.RichTextBox
        Me.labCodeFlag4_1 = New System.Windows.Forms.Label
        Me.cboCodeFlag4 = New System.Windows.Forms.ComboBox
        Me.lblCodeFlag4 = New System.Windows.Forms.Label
        Me.txtin4 = New System.Windows.Forms.TextBox
        Me.txtex14 = New System.Windows.Forms.TextBox
        Me.txtex24 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.Label30 = New System.Windows.Forms.Label
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.txtQuery4Auto = New System.Windows.Forms.TextBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Button3 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnQuery1 = New System.Windows.Forms.Button
        Me.txtQuery1 = New System.Windows.Forms.TextBox
        Me.trvIndex1 = New System.Windows.Forms.TreeView
        Me.txtCode1 = New System.Windows.Forms.TextBox
        Me.labCode1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.labCodeFlag1 = New System.Windows.Forms.Label
        Me.txtDesc1 = New System.Windows.Forms.RichTextBox
        Me.labCodeFlag1_1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboCodeFlag1 = New System.Windows.Forms.ComboBox
        Me.lblCodeFlag1 = New System.Windows.Forms.Label
        Me.txtin1 = New System.Windows.Forms.TextBox
        Me.txtex11 = New System.Windows.Forms.TextBox
        Me.txtex21 = New System.Windows.Forms.TextBox
        Me.GrpResult1 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.txtQuery1Auto = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvKeyword, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControl1.SuspendLayout()
        Me.GrpResult3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgvKeyword2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvCM2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCM4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpResult1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.tabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1010, 651)
        Me.Panel1.TabIndex = 16
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.Button5)
        Me.TabPage3.Controls.Add(Me.txtQuery2Auto)
        Me.TabPage3.Controls.Add(Me.txtQuery2)
        Me.TabPage3.Controls.Add(Me.RadioButton4)
        Me.TabPage3.Controls.Add(Me.RadioButton3)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.dgvCM2)
        Me.TabPage3.Controls.Add(Me.trvIndex2)
        Me.TabPage3.Controls.Add(Me.btnQuery2)
        Me.TabPage3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(995, 615)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Table of Neoplasms "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtQuery2Auto
        '
        Me.txtQuery2Auto.BackColor = System.Drawing.Color.White
        Me.txtQuery2Auto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery2Auto.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuery2Auto.Location = New System.Drawing.Point(7, 79)
        Me.txtQuery2Auto.Name = "txtQuery2Auto"
        Me.txtQuery2Auto.Size = New System.Drawing.Size(238, 26)
        Me.txtQuery2Auto.TabIndex = 39
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("標楷體", 12.0!)
        Me.Button5.Location = New System.Drawing.Point(277, 35)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(49, 29)
        Me.Button5.TabIndex = 40
        Me.Button5.Text = "清除"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Button7)
        Me.TabPage5.Controls.Add(Me.btnKeyword)
        Me.TabPage5.Controls.Add(Me.txtKeyword)
        Me.TabPage5.Controls.Add(Me.dgvKeyword)
        Me.TabPage5.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(995, 615)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "代碼關鍵字查詢"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'dgvKeyword
        '
        ' Mono 6.8's DataGridView throws when DataSource is set with AllCells sizing while the new-row placeholder exists.
        Me.dgvKeyword.AllowUserToAddRows = False
        Me.dgvKeyword.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvKeyword.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader
        Me.dgvKeyword.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedHeaders
        Me.dgvKeyword.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKeyword.Location = New System.Drawing.Point(9, 59)
        Me.dgvKeyword.Name = "dgvKeyword"
        Me.dgvKeyword.ReadOnly = True
        Me.dgvKeyword.RowTemplate.Height = 24
        Me.dgvKeyword.Size = New System.Drawing.Size(984, 552)
        Me.dgvKeyword.TabIndex = 1
        '
        'tabControl1
        '
        Me.tabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControl1.Controls.Add(Me.TabPage5)
        Me.tabControl1.Controls.Add(Me.TabPage1)
        Me.tabControl1.Controls.Add(Me.TabPage2)
        Me.tabControl1.Controls.Add(Me.TabPage3)
        Me.tabControl1.Controls.Add(Me.TabPage4)
        Me.tabControl1.Controls.Add(Me.TabPage6)
        Me.tabControl1.Controls.Add(Me.TabPage7)
        Me.tabControl1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.tabControl1.Location = New System.Drawing.Point(3, 3)
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        Me.tabControl1.Size = New System.Drawing.Size(1003, 645)
        Me.tabControl1.TabIndex = 15
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(714, 15)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 29)
        Me.Button7.TabIndex = 30
        Me.Button7.Text = "清除"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnKeyword
        '
        Me.btnKeyword.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnKeyword.Location = New System.Drawing.Point(633, 15)
        Me.btnKeyword.Name = "btnKeyword"
        Me.btnKeyword.Size = New System.Drawing.Size(75, 29)
        Me.btnKeyword.TabIndex = 29
        Me.btnKeyword.Text = "搜尋"
        Me.btnKeyword.UseVisualStyleBackColor = True
        '
        'txtKeyword
        '
        Me.txtKeyword.BackColor = System.Drawing.Color.White
        Me.txtKeyword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeyword.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKeyword.Location = New System.Drawing.Point(18, 16)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(609, 26)
        Me.txtKeyword.TabIndex = 28
        '
        'txtQuery3
        '
        Me.txtQuery3.BackColor = System.Drawing.Color.White
        Me.txtQuery3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery3.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuery3.Location = New System.Drawing.Point(10, 43)
        Me.txtQuery3.Name = "txtQuery3"
        Me.txtQuery3.Size = New System.Drawing.Size(366, 26)
        Me.txtQuery3.TabIndex = 26
        '
        'btnQuery3
        '
        Me.btnQuery3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnQuery3.Location = New System.Drawing.Point(385, 42)
        Me.btnQuery3.Name = "btnQuery3"
        Me.btnQuery3.Size = New System.Drawing.Size(75, 29)
        Me.btnQuery3.TabIndex = 27
        Me.btnQuery3.Text = "搜尋"
        Me.btnQuery3.UseVisualStyleBackColor = True
        '
        'trvIndex3
        '
        Me.trvIndex3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trvIndex3.BackColor = System.Drawing.Color.White
        Me.trvIndex3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvIndex3.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvIndex3.Location = New System.Drawing.Point(9, 76)
        Me.trvIndex3.Name = "trvIndex3"
        Me.trvIndex3.Size = New System.Drawing.Size(551, 529)
        Me.trvIndex3.TabIndex = 28
        '
        'GrpResult3
        '
        Me.GrpResult3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpResult3.Controls.Add(Me.Label28)
        Me.GrpResult3.Controls.Add(Me.txtex23)
        Me.GrpResult3.Controls.Add(Me.txtex13)
        Me.GrpResult3.Controls.Add(Me.txtin3)
        Me.GrpResult3.Controls.Add(Me.lblCodeFlag3)
        Me.GrpResult3.Controls.Add(Me.cboCodeFlag3)
        Me.GrpResult3.Controls.Add(Me.labCodeFlag3_1)
        Me.GrpResult3.Controls.Add(Me.txtDesc3)
        Me.GrpResult3.Controls.Add(Me.labCodeFlag3)
        Me.GrpResult3.Controls.Add(Me.Label6)
        Me.GrpResult3.Controls.Add(Me.Label7)
        Me.GrpResult3.Controls.Add(Me.Label8)
        Me.GrpResult3.Controls.Add(Me.Label5)
        Me.GrpResult3.Controls.Add(Me.labCode3)
        Me.GrpResult3.Controls.Add(Me.txtCode3)
        Me.GrpResult3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GrpResult3.Location = New System.Drawing.Point(566, 6)
        Me.GrpResult3.Name = "GrpResult3"
        Me.GrpResult3.Size = New System.Drawing.Size(426, 606)
        Me.GrpResult3.TabIndex = 36
        Me.GrpResult3.TabStop = False
        Me.GrpResult3.Text = "查詢結果"
        '
        'txtCode3
        '
        Me.txtCode3.BackColor = System.Drawing.Color.White
        Me.txtCode3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode3.Font = New System.Drawing.Font("Consolas", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode3.Location = New System.Drawing.Point(114, 23)
        Me.txtCode3.Name = "txtCode3"
        Me.txtCode3.ReadOnly = True
        Me.txtCode3.Size = New System.Drawing.Size(119, 32)
        Me.txtCode3.TabIndex = 11
        Me.txtCode3.TabStop = False
        '
        'labCode3
        '
        Me.labCode3.AutoSize = True
        Me.labCode3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCode3.Location = New System.Drawing.Point(37, 27)
        Me.labCode3.Name = "labCode3"
        Me.labCode3.Size = New System.Drawing.Size(56, 16)
        Me.labCode3.TabIndex = 10
        Me.labCode3.Text = "代碼："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "英文說明："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 349)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 16)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Includes"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 432)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Excludes1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 514)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Excludes2"
        '
        'labCodeFlag3
        '
        Me.labCodeFlag3.AutoSize = True
        Me.labCodeFlag3.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag3.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag3.Location = New System.Drawing.Point(265, 27)
        Me.labCodeFlag3.Name = "labCodeFlag3"
        Me.labCodeFlag3.Size = New System.Drawing.Size(0, 21)
        Me.labCodeFlag3.TabIndex = 26
        '
        'txtDesc3
        '
        Me.txtDesc3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc3.BackColor = System.Drawing.Color.White
        Me.txtDesc3.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc3.Location = New System.Drawing.Point(6, 95)
        Me.txtDesc3.Name = "txtDesc3"
        Me.txtDesc3.ReadOnly = True
        Me.txtDesc3.Size = New System.Drawing.Size(417, 248)
        Me.txtDesc3.TabIndex = 27
        Me.txtDesc3.Text = ""
        '
        'labCodeFlag3_1
        '
        Me.labCodeFlag3_1.AutoSize = True
        Me.labCodeFlag3_1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag3_1.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag3_1.Location = New System.Drawing.Point(117, 56)
        Me.labCodeFlag3_1.Name = "labCodeFlag3_1"
        Me.labCodeFlag3_1.Size = New System.Drawing.Size(0, 16)
        Me.labCodeFlag3_1.TabIndex = 33
        '
        'cboCodeFlag3
        '
        Me.cboCodeFlag3.Enabled = False
        Me.cboCodeFlag3.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCodeFlag3.FormattingEnabled = True
        Me.cboCodeFlag3.Location = New System.Drawing.Point(115, 61)
        Me.cboCodeFlag3.Name = "cboCodeFlag3"
        Me.cboCodeFlag3.Size = New System.Drawing.Size(144, 27)
        Me.cboCodeFlag3.TabIndex = 41
        '
        'lblCodeFlag3
        '
        Me.lblCodeFlag3.AutoSize = True
        Me.lblCodeFlag3.Enabled = False
        Me.lblCodeFlag3.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCodeFlag3.ForeColor = System.Drawing.Color.Red
        Me.lblCodeFlag3.Location = New System.Drawing.Point(274, 61)
        Me.lblCodeFlag3.Name = "lblCodeFlag3"
        Me.lblCodeFlag3.Size = New System.Drawing.Size(98, 21)
        Me.lblCodeFlag3.TabIndex = 42
        Me.lblCodeFlag3.Text = "完整代碼"
        '
        'txtin3
        '
        Me.txtin3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtin3.BackColor = System.Drawing.Color.White
        Me.txtin3.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtin3.Location = New System.Drawing.Point(8, 369)
        Me.txtin3.Multiline = True
        Me.txtin3.Name = "txtin3"
        Me.txtin3.ReadOnly = True
        Me.txtin3.Size = New System.Drawing.Size(415, 60)
        Me.txtin3.TabIndex = 43
        '
        'txtex13
        '
        Me.txtex13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtex13.BackColor = System.Drawing.Color.White
        Me.txtex13.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtex13.Location = New System.Drawing.Point(8, 452)
        Me.txtex13.Multiline = True
        Me.txtex13.Name = "txtex13"
        Me.txtex13.ReadOnly = True
        Me.txtex13.Size = New System.Drawing.Size(415, 60)
        Me.txtex13.TabIndex = 44
        '
        'txtex23
        '
        Me.txtex23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtex23.BackColor = System.Drawing.Color.White
        Me.txtex23.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtex23.Location = New System.Drawing.Point(8, 534)
        Me.txtex23.Multiline = True
        Me.txtex23.Name = "txtex23"
        Me.txtex23.ReadOnly = True
        Me.txtex23.Size = New System.Drawing.Size(415, 60)
        Me.txtex23.TabIndex = 45
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(236, 37)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 16)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Label28"
        Me.Label28.Visible = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton5.Location = New System.Drawing.Point(10, 16)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(122, 20)
        Me.RadioButton5.TabIndex = 37
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "自動完成查詢"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton6.Location = New System.Drawing.Point(138, 17)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(138, 20)
        Me.RadioButton6.TabIndex = 38
        Me.RadioButton6.Text = "索引關鍵字查詢"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'txtQuery3Auto
        '
        Me.txtQuery3Auto.BackColor = System.Drawing.Color.White
        Me.txtQuery3Auto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery3Auto.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuery3Auto.Location = New System.Drawing.Point(10, 85)
        Me.txtQuery3Auto.Name = "txtQuery3Auto"
        Me.txtQuery3Auto.Size = New System.Drawing.Size(470, 26)
        Me.txtQuery3Auto.TabIndex = 39
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(482, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.TabIndex = 40
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(504, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 16)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "搜尋中"
        Me.Label21.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.PictureBox3)
        Me.TabPage2.Controls.Add(Me.txtQuery3Auto)
        Me.TabPage2.Controls.Add(Me.RadioButton6)
        Me.TabPage2.Controls.Add(Me.RadioButton5)
        Me.TabPage2.Controls.Add(Me.GrpResult3)
        Me.TabPage2.Controls.Add(Me.trvIndex3)
        Me.TabPage2.Controls.Add(Me.btnQuery3)
        Me.TabPage2.Controls.Add(Me.txtQuery3)
        Me.TabPage2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(995, 615)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "External Causes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("標楷體", 12.0!)
        Me.Button4.Location = New System.Drawing.Point(466, 41)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 29)
        Me.Button4.TabIndex = 42
        Me.Button4.Text = "清除"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(135, 9)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(138, 20)
        Me.RadioButton4.TabIndex = 38
        Me.RadioButton4.Text = "索引關鍵字查詢"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(7, 9)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(122, 20)
        Me.RadioButton3.TabIndex = 37
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "自動完成查詢"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'txtCode2
        '
        Me.txtCode2.BackColor = System.Drawing.Color.White
        Me.txtCode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode2.Font = New System.Drawing.Font("Consolas", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode2.Location = New System.Drawing.Point(75, 23)
        Me.txtCode2.Name = "txtCode2"
        Me.txtCode2.ReadOnly = True
        Me.txtCode2.Size = New System.Drawing.Size(110, 32)
        Me.txtCode2.TabIndex = 11
        Me.txtCode2.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 16)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "代碼："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "英文說明："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 262)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Includes"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.Location = New System.Drawing.Point(223, 263)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 16)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Excludes1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.Location = New System.Drawing.Point(443, 263)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Excludes2"
        '
        'labCodeFlag2
        '
        Me.labCodeFlag2.AutoSize = True
        Me.labCodeFlag2.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag2.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag2.Location = New System.Drawing.Point(223, 24)
        Me.labCodeFlag2.Name = "labCodeFlag2"
        Me.labCodeFlag2.Size = New System.Drawing.Size(32, 21)
        Me.labCodeFlag2.TabIndex = 32
        Me.labCodeFlag2.Text = "aa"
        Me.labCodeFlag2.Visible = False
        '
        'txtDesc2
        '
        Me.txtDesc2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc2.BackColor = System.Drawing.Color.White
        Me.txtDesc2.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc2.Location = New System.Drawing.Point(6, 86)
        Me.txtDesc2.Name = "txtDesc2"
        Me.txtDesc2.ReadOnly = True
        Me.txtDesc2.Size = New System.Drawing.Size(651, 172)
        Me.txtDesc2.TabIndex = 33
        Me.txtDesc2.Text = ""
        '
        'cboCodeFlag2
        '
        Me.cboCodeFlag2.Enabled = False
        Me.cboCodeFlag2.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCodeFlag2.FormattingEnabled = True
        Me.cboCodeFlag2.Location = New System.Drawing.Point(410, 22)
        Me.cboCodeFlag2.Name = "cboCodeFlag2"
        Me.cboCodeFlag2.Size = New System.Drawing.Size(121, 27)
        Me.cboCodeFlag2.TabIndex = 37
        '
        'lblCodeFlag2
        '
        Me.lblCodeFlag2.AutoSize = True
        Me.lblCodeFlag2.Enabled = False
        Me.lblCodeFlag2.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCodeFlag2.ForeColor = System.Drawing.Color.Red
        Me.lblCodeFlag2.Location = New System.Drawing.Point(535, 25)
        Me.lblCodeFlag2.Name = "lblCodeFlag2"
        Me.lblCodeFlag2.Size = New System.Drawing.Size(98, 21)
        Me.lblCodeFlag2.TabIndex = 38
        Me.lblCodeFlag2.Text = "完整代碼"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.txtex22)
        Me.GroupBox2.Controls.Add(Me.txtex12)
        Me.GroupBox2.Controls.Add(Me.txtin2)
        Me.GroupBox2.Controls.Add(Me.lblCodeFlag2)
        Me.GroupBox2.Controls.Add(Me.cboCodeFlag2)
        Me.GroupBox2.Controls.Add(Me.txtDesc2)
        Me.GroupBox2.Controls.Add(Me.labCodeFlag2)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtCode2)
        Me.GroupBox2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(335, 220)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(661, 387)
        Me.GroupBox2.TabIndex = 36
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "查詢結果"
        '
        'btnKeyword2
        '
        Me.btnKeyword2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnKeyword2.Location = New System.Drawing.Point(249, 15)
        Me.btnKeyword2.Name = "btnKeyword2"
        Me.btnKeyword2.Size = New System.Drawing.Size(75, 29)
        Me.btnKeyword2.TabIndex = 3
        Me.btnKeyword2.Text = "搜尋"
        Me.btnKeyword2.UseVisualStyleBackColor = True
        '
        'txtKeyword2
        '
        Me.txtKeyword2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeyword2.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKeyword2.Location = New System.Drawing.Point(18, 16)
        Me.txtKeyword2.MaxLength = 3
        Me.txtKeyword2.Name = "txtKeyword2"
        Me.txtKeyword2.Size = New System.Drawing.Size(225, 26)
        Me.txtKeyword2.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "請參照查詢本類目碼詳細規定"
        '
        'PictureBox6
        '
        Me.PictureBox6.Location = New System.Drawing.Point(249, 49)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.TabIndex = 32
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.Button8)
        Me.TabPage6.Controls.Add(Me.Label22)
        Me.TabPage6.Controls.Add(Me.PictureBox6)
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Controls.Add(Me.txtKeyword2)
        Me.TabPage6.Controls.Add(Me.btnKeyword2)
        Me.TabPage6.Controls.Add(Me.dgvKeyword2)
        Me.TabPage6.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(995, 615)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "前三碼查詢"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'dgvKeyword2
        '
        ' Mono 6.8's DataGridView throws when DataSource is set with AllCells sizing while the new-row placeholder exists.
        Me.dgvKeyword2.AllowUserToAddRows = False
        Me.dgvKeyword2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvKeyword2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKeyword2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvKeyword2.Location = New System.Drawing.Point(4, 71)
        Me.dgvKeyword2.Name = "dgvKeyword2"
        Me.dgvKeyword2.ReadOnly = True
        Me.dgvKeyword2.RowTemplate.Height = 24
        Me.dgvKeyword2.Size = New System.Drawing.Size(988, 542)
        Me.dgvKeyword2.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(271, 49)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 16)
        Me.Label22.TabIndex = 33
        Me.Label22.Text = "搜尋中"
        Me.Label22.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(331, 16)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(75, 29)
        Me.Button8.TabIndex = 34
        Me.Button8.Text = "清除"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.StatusStrip1)
        Me.GroupBox1.Controls.Add(Me.DataGridView2)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 133)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(988, 482)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "資料區"
        '
        'Rab9
        '
        Me.Rab9.AutoSize = True
        Me.Rab9.Location = New System.Drawing.Point(20, 20)
        Me.Rab9.Name = "Rab9"
        Me.Rab9.Size = New System.Drawing.Size(58, 20)
        Me.Rab9.TabIndex = 1
        Me.Rab9.Text = "門診"
        Me.Rab9.UseVisualStyleBackColor = True
        '
        'Rab10
        '
        Me.Rab10.AutoSize = True
        Me.Rab10.Location = New System.Drawing.Point(84, 20)
        Me.Rab10.Name = "Rab10"
        Me.Rab10.Size = New System.Drawing.Size(58, 20)
        Me.Rab10.TabIndex = 2
        Me.Rab10.Text = "住院"
        Me.Rab10.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(903, 94)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 29)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "搜尋(&F5)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(342, 120)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 33
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(364, 120)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 16)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = "搜尋中"
        Me.Label23.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(22, 59)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(56, 16)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "科別："
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(339, 58)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(72, 16)
        Me.Label25.TabIndex = 37
        Me.Label25.Text = "次科別："
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.BackColor = System.Drawing.Color.Transparent
        Me.TabPage7.Controls.Add(Me.ComboBox1)
        Me.TabPage7.Controls.Add(Me.ComboBox2)
        Me.TabPage7.Controls.Add(Me.Label26)
        Me.TabPage7.Controls.Add(Me.ComboBox3)
        Me.TabPage7.Controls.Add(Me.Label25)
        Me.TabPage7.Controls.Add(Me.Label24)
        Me.TabPage7.Controls.Add(Me.Label23)
        Me.TabPage7.Controls.Add(Me.PictureBox2)
        Me.TabPage7.Controls.Add(Me.Button2)
        Me.TabPage7.Controls.Add(Me.Rab10)
        Me.TabPage7.Controls.Add(Me.Rab9)
        Me.TabPage7.Controls.Add(Me.GroupBox1)
        Me.TabPage7.Location = New System.Drawing.Point(4, 26)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(995, 615)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "常見診斷"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button1.Location = New System.Drawing.Point(633, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "搜尋"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(73, 55)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(238, 24)
        Me.ComboBox1.TabIndex = 4
        Me.ComboBox1.Text = "請選擇"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(154, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(473, 27)
        Me.TextBox1.TabIndex = 28
        '
        'DataGridView2
        '
        ' Mono 6.8's DataGridView drops the last bound row while the new-row placeholder exists.
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DataGridView2.Location = New System.Drawing.Point(6, 17)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.Size = New System.Drawing.Size(975, 437)
        Me.DataGridView2.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(9, 59)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(984, 614)
        Me.DataGridView1.TabIndex = 1
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(403, 55)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(304, 24)
        Me.ComboBox3.TabIndex = 35
        Me.ComboBox3.Text = "請選擇"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ActiveLinkColor = System.Drawing.SystemColors.Desktop
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(176, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("標楷體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 457)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(982, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 97)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 16)
        Me.Label26.TabIndex = 38
        Me.Label26.Text = "診斷項目："
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(95, 94)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(801, 24)
        Me.ComboBox2.TabIndex = 5
        Me.ComboBox2.Text = "請選擇"
        '
        'txtin2
        '
        Me.txtin2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtin2.BackColor = System.Drawing.Color.White
        Me.txtin2.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtin2.Location = New System.Drawing.Point(6, 282)
        Me.txtin2.Multiline = True
        Me.txtin2.Name = "txtin2"
        Me.txtin2.ReadOnly = True
        Me.txtin2.Size = New System.Drawing.Size(210, 94)
        Me.txtin2.TabIndex = 39
        '
        'txtex12
        '
        Me.txtex12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtex12.BackColor = System.Drawing.Color.White
        Me.txtex12.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtex12.Location = New System.Drawing.Point(226, 282)
        Me.txtex12.Multiline = True
        Me.txtex12.Name = "txtex12"
        Me.txtex12.ReadOnly = True
        Me.txtex12.Size = New System.Drawing.Size(210, 94)
        Me.txtex12.TabIndex = 40
        '
        'dgvCM2
        '
        Me.dgvCM2.AllowUserToAddRows = False
        Me.dgvCM2.AllowUserToDeleteRows = False
        Me.dgvCM2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCM2.BackgroundColor = System.Drawing.Color.White
        Me.dgvCM2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCM2.Location = New System.Drawing.Point(335, 9)
        Me.dgvCM2.MultiSelect = False
        Me.dgvCM2.Name = "dgvCM2"
        Me.dgvCM2.ReadOnly = True
        Me.dgvCM2.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvCM2.RowTemplate.Height = 24
        Me.dgvCM2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCM2.Size = New System.Drawing.Size(668, 205)
        Me.dgvCM2.StandardTab = True
        Me.dgvCM2.TabIndex = 35
        '
        'trvIndex2
        '
        Me.trvIndex2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trvIndex2.BackColor = System.Drawing.Color.White
        Me.trvIndex2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvIndex2.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvIndex2.Location = New System.Drawing.Point(7, 68)
        Me.trvIndex2.Name = "trvIndex2"
        Me.trvIndex2.Size = New System.Drawing.Size(319, 525)
        Me.trvIndex2.TabIndex = 28
        '
        'txtex22
        '
        Me.txtex22.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtex22.BackColor = System.Drawing.Color.White
        Me.txtex22.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtex22.Location = New System.Drawing.Point(446, 282)
        Me.txtex22.Multiline = True
        Me.txtex22.Name = "txtex22"
        Me.txtex22.ReadOnly = True
        Me.txtex22.Size = New System.Drawing.Size(210, 94)
        Me.txtex22.TabIndex = 41
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(186, 38)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 16)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Lab"
        Me.Label29.Visible = False
        '
        'btnQuery2
        '
        Me.btnQuery2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnQuery2.Location = New System.Drawing.Point(224, 34)
        Me.btnQuery2.Name = "btnQuery2"
        Me.btnQuery2.Size = New System.Drawing.Size(49, 29)
        Me.btnQuery2.TabIndex = 27
        Me.btnQuery2.Text = "搜尋"
        Me.btnQuery2.UseVisualStyleBackColor = True
        '
        'txtQuery2
        '
        Me.txtQuery2.BackColor = System.Drawing.Color.White
        Me.txtQuery2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery2.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuery2.Location = New System.Drawing.Point(7, 35)
        Me.txtQuery2.Name = "txtQuery2"
        Me.txtQuery2.Size = New System.Drawing.Size(211, 26)
        Me.txtQuery2.TabIndex = 26
        '
        'txtQuery4
        '
        Me.txtQuery4.BackColor = System.Drawing.Color.White
        Me.txtQuery4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery4.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuery4.Location = New System.Drawing.Point(7, 35)
        Me.txtQuery4.Name = "txtQuery4"
        Me.txtQuery4.Size = New System.Drawing.Size(211, 26)
        Me.txtQuery4.TabIndex = 26
        '
        'btnQuery4
        '
        Me.btnQuery4.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnQuery4.Location = New System.Drawing.Point(223, 35)
        Me.btnQuery4.Name = "btnQuery4"
        Me.btnQuery4.Size = New System.Drawing.Size(49, 29)
        Me.btnQuery4.TabIndex = 27
        Me.btnQuery4.Text = "搜尋"
        Me.btnQuery4.UseVisualStyleBackColor = True
        '
        'trvIndex4
        '
        Me.trvIndex4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trvIndex4.BackColor = System.Drawing.Color.White
        Me.trvIndex4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvIndex4.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvIndex4.Location = New System.Drawing.Point(7, 68)
        Me.trvIndex4.Name = "trvIndex4"
        Me.trvIndex4.Size = New System.Drawing.Size(319, 525)
        Me.trvIndex4.TabIndex = 28
        '
        'dgvCM4
        '
        Me.dgvCM4.AllowUserToAddRows = False
        Me.dgvCM4.AllowUserToDeleteRows = False
        Me.dgvCM4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCM4.BackgroundColor = System.Drawing.Color.White
        Me.dgvCM4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCM4.Location = New System.Drawing.Point(335, 5)
        Me.dgvCM4.MultiSelect = False
        Me.dgvCM4.Name = "dgvCM4"
        Me.dgvCM4.ReadOnly = True
        Me.dgvCM4.RowTemplate.Height = 24
        Me.dgvCM4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCM4.Size = New System.Drawing.Size(659, 205)
        Me.dgvCM4.TabIndex = 35
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.Button6)
        Me.TabPage4.Controls.Add(Me.txtQuery4Auto)
        Me.TabPage4.Controls.Add(Me.dgvCM4)
        Me.TabPage4.Controls.Add(Me.trvIndex4)
        Me.TabPage4.Controls.Add(Me.btnQuery4)
        Me.TabPage4.Controls.Add(Me.txtQuery4)
        Me.TabPage4.Controls.Add(Me.RadioButton8)
        Me.TabPage4.Controls.Add(Me.RadioButton7)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(995, 615)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Table of Drugs and Chemicals"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtCode4
        '
        Me.txtCode4.BackColor = System.Drawing.Color.White
        Me.txtCode4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode4.Font = New System.Drawing.Font("Consolas", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode4.Location = New System.Drawing.Point(75, 23)
        Me.txtCode4.Name = "txtCode4"
        Me.txtCode4.ReadOnly = True
        Me.txtCode4.Size = New System.Drawing.Size(110, 32)
        Me.txtCode4.TabIndex = 11
        Me.txtCode4.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 16)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "代碼："
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label17.Location = New System.Drawing.Point(7, 61)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 16)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "英文說明："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 263)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 16)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Includes"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label19.Location = New System.Drawing.Point(223, 263)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 16)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "Excludes1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label15.Location = New System.Drawing.Point(443, 263)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Excludes2"
        '
        'labCodeFlag4
        '
        Me.labCodeFlag4.AutoSize = True
        Me.labCodeFlag4.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag4.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag4.Location = New System.Drawing.Point(231, 25)
        Me.labCodeFlag4.Name = "labCodeFlag4"
        Me.labCodeFlag4.Size = New System.Drawing.Size(32, 21)
        Me.labCodeFlag4.TabIndex = 38
        Me.labCodeFlag4.Text = "aa"
        Me.labCodeFlag4.Visible = False
        '
        'txtDesc4
        '
        Me.txtDesc4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc4.BackColor = System.Drawing.Color.White
        Me.txtDesc4.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc4.Location = New System.Drawing.Point(6, 86)
        Me.txtDesc4.Name = "txtDesc4"
        Me.txtDesc4.ReadOnly = True
        Me.txtDesc4.Size = New System.Drawing.Size(651, 172)
        Me.txtDesc4.TabIndex = 39
        Me.txtDesc4.Text = ""
        '
        'labCodeFlag4_1
        '
        Me.labCodeFlag4_1.AutoSize = True
        Me.labCodeFlag4_1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag4_1.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag4_1.Location = New System.Drawing.Point(361, 29)
        Me.labCodeFlag4_1.Name = "labCodeFlag4_1"
        Me.labCodeFlag4_1.Size = New System.Drawing.Size(0, 16)
        Me.labCodeFlag4_1.TabIndex = 43
        '
        'cboCodeFlag4
        '
        Me.cboCodeFlag4.Enabled = False
        Me.cboCodeFlag4.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCodeFlag4.FormattingEnabled = True
        Me.cboCodeFlag4.Location = New System.Drawing.Point(394, 22)
        Me.cboCodeFlag4.Name = "cboCodeFlag4"
        Me.cboCodeFlag4.Size = New System.Drawing.Size(121, 27)
        Me.cboCodeFlag4.TabIndex = 44
        '
        'lblCodeFlag4
        '
        Me.lblCodeFlag4.AutoSize = True
        Me.lblCodeFlag4.Enabled = False
        Me.lblCodeFlag4.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCodeFlag4.ForeColor = System.Drawing.Color.Red
        Me.lblCodeFlag4.Location = New System.Drawing.Point(530, 25)
        Me.lblCodeFlag4.Name = "lblCodeFlag4"
        Me.lblCodeFlag4.Size = New System.Drawing.Size(98, 21)
        Me.lblCodeFlag4.TabIndex = 45
        Me.lblCodeFlag4.Text = "完整代碼"
        '
        'txtin4
        '
        Me.txtin4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtin4.BackColor = System.Drawing.Color.White
        Me.txtin4.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtin4.Location = New System.Drawing.Point(8, 282)
        Me.txtin4.Multiline = True
        Me.txtin4.Name = "txtin4"
        Me.txtin4.ReadOnly = True
        Me.txtin4.Size = New System.Drawing.Size(210, 94)
        Me.txtin4.TabIndex = 46
        '
        'txtex14
        '
        Me.txtex14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtex14.BackColor = System.Drawing.Color.White
        Me.txtex14.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtex14.Location = New System.Drawing.Point(224, 282)
        Me.txtex14.Multiline = True
        Me.txtex14.Name = "txtex14"
        Me.txtex14.ReadOnly = True
        Me.txtex14.Size = New System.Drawing.Size(210, 94)
        Me.txtex14.TabIndex = 47
        '
        'txtex24
        '
        Me.txtex24.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtex24.BackColor = System.Drawing.Color.White
        Me.txtex24.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtex24.Location = New System.Drawing.Point(446, 282)
        Me.txtex24.Multiline = True
        Me.txtex24.Name = "txtex24"
        Me.txtex24.ReadOnly = True
        Me.txtex24.Size = New System.Drawing.Size(210, 94)
        Me.txtex24.TabIndex = 48
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.txtex24)
        Me.GroupBox3.Controls.Add(Me.txtex14)
        Me.GroupBox3.Controls.Add(Me.txtin4)
        Me.GroupBox3.Controls.Add(Me.lblCodeFlag4)
        Me.GroupBox3.Controls.Add(Me.cboCodeFlag4)
        Me.GroupBox3.Controls.Add(Me.labCodeFlag4_1)
        Me.GroupBox3.Controls.Add(Me.txtDesc4)
        Me.GroupBox3.Controls.Add(Me.labCodeFlag4)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtCode4)
        Me.GroupBox3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(335, 216)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(665, 387)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "查詢結果"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Checked = True
        Me.RadioButton7.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton7.Location = New System.Drawing.Point(7, 9)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(122, 20)
        Me.RadioButton7.TabIndex = 37
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "自動完成查詢"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(188, 37)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 16)
        Me.Label30.TabIndex = 49
        Me.Label30.Text = "Lab"
        Me.Label30.Visible = False
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton8.Location = New System.Drawing.Point(135, 9)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(138, 20)
        Me.RadioButton8.TabIndex = 38
        Me.RadioButton8.Text = "索引關鍵字查詢"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'txtQuery4Auto
        '
        Me.txtQuery4Auto.BackColor = System.Drawing.Color.White
        Me.txtQuery4Auto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery4Auto.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQuery4Auto.Location = New System.Drawing.Point(7, 84)
        Me.txtQuery4Auto.Name = "txtQuery4Auto"
        Me.txtQuery4Auto.Size = New System.Drawing.Size(238, 26)
        Me.txtQuery4Auto.TabIndex = 39
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtQuery1Auto)
        Me.TabPage1.Controls.Add(Me.RadioButton2)
        Me.TabPage1.Controls.Add(Me.RadioButton1)
        Me.TabPage1.Controls.Add(Me.GrpResult1)
        Me.TabPage1.Controls.Add(Me.trvIndex1)
        Me.TabPage1.Controls.Add(Me.btnQuery1)
        Me.TabPage1.Controls.Add(Me.txtQuery1)
        Me.TabPage1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(995, 615)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = " Diseases and Injuries"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("標楷體", 12.0!)
        Me.Button6.Location = New System.Drawing.Point(278, 35)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(49, 29)
        Me.Button6.TabIndex = 40
        Me.Button6.Text = "清除"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(504, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 16)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "搜尋中"
        Me.Label16.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(138, 17)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(138, 20)
        Me.RadioButton2.TabIndex = 27
        Me.RadioButton2.Text = "索引關鍵字查詢"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("標楷體", 12.0!)
        Me.Button3.Location = New System.Drawing.Point(466, 41)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 29)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "清除"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(482, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'btnQuery1
        '
        Me.btnQuery1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnQuery1.Location = New System.Drawing.Point(385, 42)
        Me.btnQuery1.Name = "btnQuery1"
        Me.btnQuery1.Size = New System.Drawing.Size(75, 29)
        Me.btnQuery1.TabIndex = 16
        Me.btnQuery1.Text = "搜尋"
        Me.btnQuery1.UseVisualStyleBackColor = True
        '
        'txtQuery1
        '
        Me.txtQuery1.BackColor = System.Drawing.Color.White
        Me.txtQuery1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtQuery1.Location = New System.Drawing.Point(10, 43)
        Me.txtQuery1.Name = "txtQuery1"
        Me.txtQuery1.Size = New System.Drawing.Size(366, 27)
        Me.txtQuery1.TabIndex = 15
        '
        'trvIndex1
        '
        Me.trvIndex1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trvIndex1.BackColor = System.Drawing.Color.White
        Me.trvIndex1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvIndex1.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.trvIndex1.Location = New System.Drawing.Point(9, 76)
        Me.trvIndex1.Name = "trvIndex1"
        Me.trvIndex1.Size = New System.Drawing.Size(551, 526)
        Me.trvIndex1.TabIndex = 17
        '
        'txtCode1
        '
        Me.txtCode1.BackColor = System.Drawing.Color.White
        Me.txtCode1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode1.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtCode1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode1.Location = New System.Drawing.Point(114, 23)
        Me.txtCode1.Name = "txtCode1"
        Me.txtCode1.ReadOnly = True
        Me.txtCode1.Size = New System.Drawing.Size(118, 33)
        Me.txtCode1.TabIndex = 11
        Me.txtCode1.TabStop = False
        '
        'labCode1
        '
        Me.labCode1.AutoSize = True
        Me.labCode1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCode1.Location = New System.Drawing.Point(37, 27)
        Me.labCode1.Name = "labCode1"
        Me.labCode1.Size = New System.Drawing.Size(56, 16)
        Me.labCode1.TabIndex = 10
        Me.labCode1.Text = "代碼："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 348)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Includes"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 430)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Excludes1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 513)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Excludes2"
        '
        'labCodeFlag1
        '
        Me.labCodeFlag1.AutoSize = True
        Me.labCodeFlag1.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag1.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag1.Location = New System.Drawing.Point(265, 27)
        Me.labCodeFlag1.Name = "labCodeFlag1"
        Me.labCodeFlag1.Size = New System.Drawing.Size(0, 21)
        Me.labCodeFlag1.TabIndex = 27
        '
        'txtDesc1
        '
        Me.txtDesc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDesc1.BackColor = System.Drawing.Color.White
        Me.txtDesc1.Location = New System.Drawing.Point(6, 95)
        Me.txtDesc1.Name = "txtDesc1"
        Me.txtDesc1.ReadOnly = True
        Me.txtDesc1.Size = New System.Drawing.Size(408, 248)
        Me.txtDesc1.TabIndex = 28
        Me.txtDesc1.Text = ""
        '
        'labCodeFlag1_1
        '
        Me.labCodeFlag1_1.AutoSize = True
        Me.labCodeFlag1_1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag1_1.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag1_1.Location = New System.Drawing.Point(117, 59)
        Me.labCodeFlag1_1.Name = "labCodeFlag1_1"
        Me.labCodeFlag1_1.Size = New System.Drawing.Size(0, 16)
        Me.labCodeFlag1_1.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 69)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 16)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "英文說明："
        '
        'cboCodeFlag1
        '
        Me.cboCodeFlag1.Enabled = False
        Me.cboCodeFlag1.FormattingEnabled = True
        Me.cboCodeFlag1.Location = New System.Drawing.Point(115, 61)
        Me.cboCodeFlag1.Name = "cboCodeFlag1"
        Me.cboCodeFlag1.Size = New System.Drawing.Size(144, 24)
        Me.cboCodeFlag1.TabIndex = 39
        '
        'lblCodeFlag1
        '
        Me.lblCodeFlag1.AutoSize = True
        Me.lblCodeFlag1.Enabled = False
        Me.lblCodeFlag1.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblCodeFlag1.ForeColor = System.Drawing.Color.Red
        Me.lblCodeFlag1.Location = New System.Drawing.Point(265, 61)
        Me.lblCodeFlag1.Name = "lblCodeFlag1"
        Me.lblCodeFlag1.Size = New System.Drawing.Size(98, 21)
        Me.lblCodeFlag1.TabIndex = 40
        Me.lblCodeFlag1.Text = "完整代碼"
        '
        'txtin1
        '
        Me.txtin1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtin1.BackColor = System.Drawing.Color.White
        Me.txtin1.Location = New System.Drawing.Point(6, 367)
        Me.txtin1.Multiline = True
        Me.txtin1.Name = "txtin1"
        Me.txtin1.ReadOnly = True
        Me.txtin1.Size = New System.Drawing.Size(408, 60)
        Me.txtin1.TabIndex = 41
        '
        'txtex11
        '
        Me.txtex11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtex11.BackColor = System.Drawing.Color.White
        Me.txtex11.Location = New System.Drawing.Point(6, 450)
        Me.txtex11.Multiline = True
        Me.txtex11.Name = "txtex11"
        Me.txtex11.ReadOnly = True
        Me.txtex11.Size = New System.Drawing.Size(408, 60)
        Me.txtex11.TabIndex = 42
        '
        'txtex21
        '
        Me.txtex21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtex21.BackColor = System.Drawing.Color.White
        Me.txtex21.Location = New System.Drawing.Point(6, 535)
        Me.txtex21.Multiline = True
        Me.txtex21.Name = "txtex21"
        Me.txtex21.ReadOnly = True
        Me.txtex21.Size = New System.Drawing.Size(408, 60)
        Me.txtex21.TabIndex = 43
        '
        'GrpResult1
        '
        Me.GrpResult1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpResult1.Controls.Add(Me.Label27)
        Me.GrpResult1.Controls.Add(Me.txtex21)
        Me.GrpResult1.Controls.Add(Me.txtex11)
        Me.GrpResult1.Controls.Add(Me.txtin1)
        Me.GrpResult1.Controls.Add(Me.lblCodeFlag1)
        Me.GrpResult1.Controls.Add(Me.cboCodeFlag1)
        Me.GrpResult1.Controls.Add(Me.Label10)
        Me.GrpResult1.Controls.Add(Me.labCodeFlag1_1)
        Me.GrpResult1.Controls.Add(Me.txtDesc1)
        Me.GrpResult1.Controls.Add(Me.labCodeFlag1)
        Me.GrpResult1.Controls.Add(Me.Label3)
        Me.GrpResult1.Controls.Add(Me.Label2)
        Me.GrpResult1.Controls.Add(Me.Label1)
        Me.GrpResult1.Controls.Add(Me.labCode1)
        Me.GrpResult1.Controls.Add(Me.txtCode1)
        Me.GrpResult1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GrpResult1.Location = New System.Drawing.Point(566, 6)
        Me.GrpResult1.Name = "GrpResult1"
        Me.GrpResult1.Size = New System.Drawing.Size(420, 621)
        Me.GrpResult1.TabIndex = 25
        Me.GrpResult1.TabStop = False
        Me.GrpResult1.Text = "查詢結果"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(10, 16)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(122, 20)
        Me.RadioButton1.TabIndex = 26
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "自動完成查詢"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'txtQuery1Auto
        '
        Me.txtQuery1Auto.BackColor = System.Drawing.Color.White
        Me.txtQuery1Auto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtQuery1Auto.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtQuery1Auto.Location = New System.Drawing.Point(9, 85)
        Me.txtQuery1Auto.Name = "txtQuery1Auto"
        Me.txtQuery1Auto.Size = New System.Drawing.Size(470, 27)
        Me.txtQuery1Auto.TabIndex = 28
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(233, 39)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(64, 16)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Label27"
        Me.Label27.Visible = False
        '
        'frm_CM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1010, 651)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frm_CM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ICD-10-CM檢索"
        Me.Panel1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.dgvKeyword, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControl1.ResumeLayout(False)
        Me.GrpResult3.ResumeLayout(False)
        Me.GrpResult3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.dgvKeyword2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvCM2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCM4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpResult1.ResumeLayout(False)
        Me.GrpResult1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
