<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContent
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
        Me.GrpResult1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.labCodeFlag1_1 = New System.Windows.Forms.Label()
        Me.txtex21 = New System.Windows.Forms.RichTextBox()
        Me.txtex11 = New System.Windows.Forms.RichTextBox()
        Me.txtin1 = New System.Windows.Forms.RichTextBox()
        Me.txtDesc1 = New System.Windows.Forms.RichTextBox()
        Me.labCodeFlag1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labDesc1 = New System.Windows.Forms.Label()
        Me.labCode1 = New System.Windows.Forms.Label()
        Me.txtCode1 = New System.Windows.Forms.TextBox()
        Me.GrpResult1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrpResult1
        '
        Me.GrpResult1.Controls.Add(Me.Label4)
        Me.GrpResult1.Controls.Add(Me.Label23)
        Me.GrpResult1.Controls.Add(Me.PictureBox2)
        Me.GrpResult1.Controls.Add(Me.labCodeFlag1_1)
        Me.GrpResult1.Controls.Add(Me.txtex21)
        Me.GrpResult1.Controls.Add(Me.txtex11)
        Me.GrpResult1.Controls.Add(Me.txtin1)
        Me.GrpResult1.Controls.Add(Me.txtDesc1)
        Me.GrpResult1.Controls.Add(Me.labCodeFlag1)
        Me.GrpResult1.Controls.Add(Me.Label3)
        Me.GrpResult1.Controls.Add(Me.Label2)
        Me.GrpResult1.Controls.Add(Me.Label1)
        Me.GrpResult1.Controls.Add(Me.labDesc1)
        Me.GrpResult1.Controls.Add(Me.labCode1)
        Me.GrpResult1.Controls.Add(Me.txtCode1)
        Me.GrpResult1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GrpResult1.Location = New System.Drawing.Point(12, 6)
        Me.GrpResult1.Name = "GrpResult1"
        Me.GrpResult1.Size = New System.Drawing.Size(647, 673)
        Me.GrpResult1.TabIndex = 26
        Me.GrpResult1.TabStop = False
        Me.GrpResult1.Text = "查詢結果"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(191, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(279, 40)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(56, 16)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "搜尋中"
        Me.Label23.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(257, 40)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 35
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'labCodeFlag1_1
        '
        Me.labCodeFlag1_1.AutoSize = True
        Me.labCodeFlag1_1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag1_1.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag1_1.Location = New System.Drawing.Point(376, 32)
        Me.labCodeFlag1_1.Name = "labCodeFlag1_1"
        Me.labCodeFlag1_1.Size = New System.Drawing.Size(0, 16)
        Me.labCodeFlag1_1.TabIndex = 32
        '
        'txtex21
        '
        Me.txtex21.BackColor = System.Drawing.Color.White
        Me.txtex21.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtex21.Location = New System.Drawing.Point(6, 565)
        Me.txtex21.Name = "txtex21"
        Me.txtex21.ReadOnly = True
        Me.txtex21.Size = New System.Drawing.Size(632, 100)
        Me.txtex21.TabIndex = 31
        Me.txtex21.Text = ""
        '
        'txtex11
        '
        Me.txtex11.BackColor = System.Drawing.Color.White
        Me.txtex11.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtex11.Location = New System.Drawing.Point(6, 445)
        Me.txtex11.Name = "txtex11"
        Me.txtex11.ReadOnly = True
        Me.txtex11.Size = New System.Drawing.Size(632, 100)
        Me.txtex11.TabIndex = 30
        Me.txtex11.Text = ""
        '
        'txtin1
        '
        Me.txtin1.BackColor = System.Drawing.Color.White
        Me.txtin1.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtin1.Location = New System.Drawing.Point(7, 324)
        Me.txtin1.Name = "txtin1"
        Me.txtin1.ReadOnly = True
        Me.txtin1.Size = New System.Drawing.Size(632, 100)
        Me.txtin1.TabIndex = 29
        Me.txtin1.Text = ""
        '
        'txtDesc1
        '
        Me.txtDesc1.BackColor = System.Drawing.Color.White
        Me.txtDesc1.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc1.Location = New System.Drawing.Point(6, 83)
        Me.txtDesc1.Name = "txtDesc1"
        Me.txtDesc1.ReadOnly = True
        Me.txtDesc1.Size = New System.Drawing.Size(632, 223)
        Me.txtDesc1.TabIndex = 28
        Me.txtDesc1.Text = ""
        '
        'labCodeFlag1
        '
        Me.labCodeFlag1.AutoSize = True
        Me.labCodeFlag1.Font = New System.Drawing.Font("標楷體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCodeFlag1.ForeColor = System.Drawing.Color.Red
        Me.labCodeFlag1.Location = New System.Drawing.Point(206, 27)
        Me.labCodeFlag1.Name = "labCodeFlag1"
        Me.labCodeFlag1.Size = New System.Drawing.Size(0, 21)
        Me.labCodeFlag1.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 546)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Exclude2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 424)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Exclude1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 305)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Includes"
        '
        'labDesc1
        '
        Me.labDesc1.AutoSize = True
        Me.labDesc1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labDesc1.Location = New System.Drawing.Point(8, 61)
        Me.labDesc1.Name = "labDesc1"
        Me.labDesc1.Size = New System.Drawing.Size(88, 16)
        Me.labDesc1.TabIndex = 12
        Me.labDesc1.Text = "英文說明："
        '
        'labCode1
        '
        Me.labCode1.AutoSize = True
        Me.labCode1.Font = New System.Drawing.Font("標楷體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.labCode1.Location = New System.Drawing.Point(8, 27)
        Me.labCode1.Name = "labCode1"
        Me.labCode1.Size = New System.Drawing.Size(56, 16)
        Me.labCode1.TabIndex = 10
        Me.labCode1.Text = "代碼："
        '
        'txtCode1
        '
        Me.txtCode1.BackColor = System.Drawing.Color.White
        Me.txtCode1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode1.Font = New System.Drawing.Font("Consolas", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCode1.Location = New System.Drawing.Point(79, 23)
        Me.txtCode1.Name = "txtCode1"
        Me.txtCode1.ReadOnly = True
        Me.txtCode1.Size = New System.Drawing.Size(110, 32)
        Me.txtCode1.TabIndex = 11
        Me.txtCode1.TabStop = False
        '
        'frmContent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 684)
        Me.Controls.Add(Me.GrpResult1)
        Me.Name = "frmContent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "查詢結果"
        Me.GrpResult1.ResumeLayout(False)
        Me.GrpResult1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GrpResult1 As System.Windows.Forms.GroupBox
    Friend WithEvents labCodeFlag1_1 As System.Windows.Forms.Label
    Friend WithEvents txtex21 As System.Windows.Forms.RichTextBox
    Friend WithEvents txtex11 As System.Windows.Forms.RichTextBox
    Friend WithEvents txtin1 As System.Windows.Forms.RichTextBox
    Friend WithEvents txtDesc1 As System.Windows.Forms.RichTextBox
    Friend WithEvents labCodeFlag1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labDesc1 As System.Windows.Forms.Label
    Friend WithEvents labCode1 As System.Windows.Forms.Label
    Friend WithEvents txtCode1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
