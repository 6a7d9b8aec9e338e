' Holds the declarations for a Windows Forms window whose controls are organised as pages of a tab
' control: query boxes, buttons, tree views, data grids, radio buttons, code and description
' fields, and a status strip. The constructor runs InitializeComponent, and Dispose releases the
' component container before handing off to the base form. Most query controls come in sets that
' share a numeric suffix from 1 to 4, such as txtQueryN, btnQueryN, trvIndexN, txtCodeN and
' cboCodeFlagN, with a separate keyword set. Private fields at the end hold a CM instance, per-set
' Boolean flags, two fonts and tab geometry for the rest of the class.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_CM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field below starts as Nothing, so InitializeComponent must run here before any
    ''' code touches a control, in the usual designer pattern.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only when Dispose is called explicitly, not from the finalizer.
        ' components can also be Nothing, and the check keeps that case from throwing a
        ' NullReferenceException.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the form's own window handle and
        ' child controls are always released.
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this class attach to these controls through Handles clauses.
    ''' Assigning a new object to one of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tabControl1 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' TabPage5 is declared first and is followed by keyword-search controls, a text box, a button
    ''' and a grid, which form a pair with the txtKeyword2, btnKeyword2 and dgvKeyword2 declarations
    ''' further down.
    ''' </summary>
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents btnKeyword As System.Windows.Forms.Button
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents dgvKeyword As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtQuery3Auto As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents GrpResult3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtin3, txtex13 and txtex23 follow the same naming pattern as txtin1, txtex11 and txtex21,
    ''' as well as the sets numbered 2 and 4. Keep the sets parallel when adding or renaming a
    ''' field.
    ''' </summary>
    Friend WithEvents txtex23 As System.Windows.Forms.TextBox
    Friend WithEvents txtex13 As System.Windows.Forms.TextBox
    Friend WithEvents txtin3 As System.Windows.Forms.TextBox
    Friend WithEvents lblCodeFlag3 As System.Windows.Forms.Label
    Friend WithEvents cboCodeFlag3 As System.Windows.Forms.ComboBox
    Friend WithEvents labCodeFlag3_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The description fields are RichTextBox controls rather than TextBox controls, so they can
    ''' hold formatted text, and code that reads them should use Text or Rtf accordingly.
    ''' </summary>
    Friend WithEvents txtDesc3 As System.Windows.Forms.RichTextBox
    Friend WithEvents labCodeFlag3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents labCode3 As System.Windows.Forms.Label
    Friend WithEvents txtCode3 As System.Windows.Forms.TextBox
    Friend WithEvents trvIndex3 As System.Windows.Forms.TreeView
    Friend WithEvents btnQuery3 As System.Windows.Forms.Button
    Friend WithEvents txtQuery3 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtQuery2Auto As System.Windows.Forms.TextBox
    Friend WithEvents txtQuery2 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtex22 As System.Windows.Forms.TextBox
    Friend WithEvents txtex12 As System.Windows.Forms.TextBox
    Friend WithEvents txtin2 As System.Windows.Forms.TextBox
    Friend WithEvents lblCodeFlag2 As System.Windows.Forms.Label
    Friend WithEvents cboCodeFlag2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDesc2 As System.Windows.Forms.RichTextBox
    Friend WithEvents labCodeFlag2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCode2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Only sets 2 and 4 declare their own DataGridView (dgvCM2, dgvCM4). The dgvCM2First and
    ''' dgvCM4First flags below carry the same suffixes.
    ''' </summary>
    Friend WithEvents dgvCM2 As System.Windows.Forms.DataGridView
    Friend WithEvents trvIndex2 As System.Windows.Forms.TreeView
    Friend WithEvents btnQuery2 As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents txtQuery4Auto As System.Windows.Forms.TextBox
    Friend WithEvents dgvCM4 As System.Windows.Forms.DataGridView
    Friend WithEvents trvIndex4 As System.Windows.Forms.TreeView
    Friend WithEvents btnQuery4 As System.Windows.Forms.Button
    Friend WithEvents txtQuery4 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtex24 As System.Windows.Forms.TextBox
    Friend WithEvents txtex14 As System.Windows.Forms.TextBox
    Friend WithEvents txtin4 As System.Windows.Forms.TextBox
    Friend WithEvents lblCodeFlag4 As System.Windows.Forms.Label
    Friend WithEvents cboCodeFlag4 As System.Windows.Forms.ComboBox
    Friend WithEvents labCodeFlag4_1 As System.Windows.Forms.Label
    Friend WithEvents txtDesc4 As System.Windows.Forms.RichTextBox
    Friend WithEvents labCodeFlag4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCode4 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtKeyword2 As System.Windows.Forms.TextBox
    Friend WithEvents btnKeyword2 As System.Windows.Forms.Button
    Friend WithEvents dgvKeyword2 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Rab10 As System.Windows.Forms.RadioButton
    Friend WithEvents Rab9 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ToolStripStatusLabel1 is a ToolStripItem hosted by StatusStrip1, not a Control, so it
    ''' appears in the strip's Items collection and not in any Controls collection.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtQuery1Auto As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GrpResult1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtex21 As System.Windows.Forms.TextBox
    Friend WithEvents txtex11 As System.Windows.Forms.TextBox
    Friend WithEvents txtin1 As System.Windows.Forms.TextBox
    Friend WithEvents lblCodeFlag1 As System.Windows.Forms.Label
    Friend WithEvents cboCodeFlag1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents labCodeFlag1_1 As System.Windows.Forms.Label
    Friend WithEvents txtDesc1 As System.Windows.Forms.RichTextBox
    Friend WithEvents labCodeFlag1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labCode1 As System.Windows.Forms.Label
    Friend WithEvents txtCode1 As System.Windows.Forms.TextBox
    Friend WithEvents trvIndex1 As System.Windows.Forms.TreeView
    Friend WithEvents btnQuery1 As System.Windows.Forms.Button
    Friend WithEvents txtQuery1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The field has the same name as its type. One instance is created with each form, after the
    ''' base constructor and before InitializeComponent, and it lives as long as the form.
    ''' </summary>
    Private CM As New CM

    ''' <summary>
    ''' All four flags start as False because Boolean fields default to False, and they keep that
    ''' value until something assigns them.
    ''' </summary>
    Private AutoFlag1, AutoFlag2, AutoFlag3, AutoFlag4 As Boolean
    ''' <summary>
    ''' These also default to False, so the first time any code checks them they read as not yet
    ''' set.
    ''' </summary>
    Private dgvCM2First, dgvCM2FirstSelect, dgvCM4First, dgvCM4FirstSelect As Boolean
    ''' <summary>
    ''' Initialising to an empty array instead of leaving the field as Nothing means RdoArray.Length
    ''' is 0, and a For Each over it does nothing instead of throwing.
    ''' </summary>
    Private RdoArray() As String = {}

    ''' <summary>
    ''' Both fonts are created once per form instance rather than for each use. They differ in size
    ''' (12 and 14) and in style (regular and bold).
    ''' </summary>
    Private tagFont As New System.Drawing.Font("Consolas", 12, FontStyle.Regular)
    Private boldFont As New System.Drawing.Font("Consolas", 14, FontStyle.Bold)
    ''' <summary>
    ''' -1 lies outside the zero-based range of tab indices, so it cannot match any real tab until a
    ''' valid index is assigned.
    ''' </summary>
    Private tabIdx As Integer = -1
    ''' <summary>
    ''' tabArea uses integer coordinates and tabTextArea uses floating-point coordinates. Both start
    ''' as empty rectangles until they are assigned.
    ''' </summary>
    Private tabArea As Drawing.Rectangle
    Private tabTextArea As Drawing.RectangleF

End Class
