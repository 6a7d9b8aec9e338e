' Shows ICD-10-CM code details and runs the department-based code lookup on this form.
' ShowCompleteCode reads one code's description and sixteen extra text columns from ICD10_desc and
' writes them into a RichTextBox, each piece with its own font and colour. It is shared by the
' four step combo handlers. The keyword tab builds radio buttons from code prefixes and lists the
' flagged codes under the one clicked. The batch tab walks the user through department,
' sub-department and item combos, each refilled from the database on Click or Enter, before SelSql
' fills DataGridView2 and a cell click opens frmContent for that row's code.
Imports System.Data.OleDb
Imports ICD10_CM.PublicModule

Partial Public Class frm_CM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Owner-draws each tab header as a gray outline with the page text centred both ways in a
    ''' 12-point font. The pens, brushes and font are created per paint and disposed at the end.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles tabControl1.DrawItem
        ' tabArea and tabTextArea are form fields, both set to the same tab rectangle, so the
        ' outline and the text share one box.
        tabArea = tabControl1.GetTabRect(e.Index)
        tabTextArea = tabControl1.GetTabRect(e.Index)


        Dim g As Graphics = e.Graphics
        Dim sf As New StringFormat()
        sf.LineAlignment = StringAlignment.Center
        sf.Alignment = StringAlignment.Center
        Dim p1 As New Pen(Color.Gray)
        Dim f1 As New Font("標楷體", 12)
        Dim s1 As SolidBrush = New SolidBrush(Color.Black)
        g.DrawRectangle(p1, tabArea)

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.DrawString(CType(sender, TabControl).TabPages(e.Index).Text, f1, s1, tabTextArea, sf)
        ' Each GDI object made above is released here; without this, every repaint of every tab
        ' would leave pens, fonts and brushes waiting for finalization.
        p1.Dispose()
        f1.Dispose()
        s1.Dispose()
        sf.Dispose()
    End Sub
#Region "查詢"
    '--------------------查詢--------------------
    Private Sub ShowCompleteCode(ByVal Code As String, ByVal txtDesc As RichTextBox, ByVal txtin As RichTextBox, ByVal txtex1 As RichTextBox, ByVal txtex2 As RichTextBox)
        ' Loads one code's row and builds txtDesc from up to 17 pieces: the English description
        ' first, then any non-empty other1 to other16 values, each followed by two line breaks. It
        ' records each piece's start and length, then selects those ranges to style them. The
        ' Includes, Excludes1 and Excludes2 columns are copied into the other three boxes. If no
        ' row matches, none of the four boxes is changed.
        Dim strSql As String
        Dim strContent As String
        Dim DT As DataTable
        Dim DescSpace As Integer
        '-----------------Label資料-----------------------
        strSql = "select engdesc,chtdesc,Includes,Excludes1,Excludes2,Flag,  " & _
                 "other1,other2,other3,other4,other5,other6,other7,other8,other9,  " & _
                 "other10,other11,other12,other13,other14,other15,other16  " & _
                 "from ICD10_desc where code = '" & Replace(Code, "'", "''") & "'"
        ' Quotes in the code are doubled so the value stays one SQL string literal.
        DT = CM.GetData(strSql)
        ' Slot 0 holds engdesc and slots 1 to 16 hold other1 to other16. m is the text of the
        ' slot, k its start offset in txtDesc, p its length and n the "|" marker for italic.
        Dim k(16) As String
        Dim newline As Integer
        Dim m(16) As String
        Dim n(16) As String
        Dim p(16) As String

        strContent = ""
        Dim newline1 As String = vbCrLf & vbCrLf
        ' newline1 is 4 characters, and Mono's RichTextBox keeps each vbCrLf as two characters. The
        ' pair therefore takes 4 places in txtDesc, so no length below is shortened for it.
        newline = 0
        '描述有幾行
        If DT.Rows.Count > 0 Then
            ' strContent and DescSpace depend on the row. Offsets in k are counted from the start
            ' of txtDesc, so they stay correct only while strContent holds just this row's text.
            For i = 0 To DT.Rows.Count - 1
                '處理索引
                If Not DT.Rows(i).Item(0).ToString.Trim = "" Then
                    m(0) = DT.Rows(i).Item(0).ToString.Trim & newline1
                    k(0) = 0
                    p(0) = m(0).Length - newline
                    DescSpace = p(0)

                    n(0) = ""
                Else
                    m(0) = ""
                    k(0) = "0"
                    ' "-0" marks an empty slot, and the formatting loop skips any p equal to this
                    ' string. For this reason k and p hold numbers as strings, which are converted
                    ' back to Integer when passed to Select.
                    p(0) = "-" & newline.ToString
                    DescSpace = 0

                    n(0) = ""
                End If
                ' Result columns 6 to 21 are other1 to other16, so slot j - 5 runs from 1 to 16 in
                ' the same order as the SELECT list.
                For j As Integer = 6 To 21
                    If Not FixNull(DT.Rows(i).Item(j).ToString).Trim = "" Then
                        Dim s0 As String = FixNull(DT.Rows(i).Item(j).ToString).Trim
                        ' A leading "|" is removed and noted in n. For example, "|Due to X"
                        ' becomes "  Due to X" plus the line breaks and is later drawn in blue
                        ' italics. Substring(0, 1) cannot fail here because the trimmed value was
                        ' checked to be non-empty.
                        If s0.Substring(0, 1) = "|" Then
                            m(j - 5) = "  " & s0.Substring(1) & newline1
                            n(j - 5) = "|"
                        Else
                            m(j - 5) = "  " & s0 & newline1
                            n(j - 5) = ""
                        End If
                        k(j - 5) = DescSpace
                        ' This is the piece's size inside the box. "  Fever" plus two vbCrLf is
                        ' 11 characters here and in txtDesc (7 text + 4 line-break characters).
                        ' So DescSpace moves on by 11, and the next piece starts right after it.
                        p(j - 5) = m(j - 5).Length - newline
                        DescSpace += p(j - 5)
                    Else
                        m(j - 5) = ""
                        k(j - 5) = "0"
                        p(j - 5) = "-" & newline.ToString
                        n(j - 5) = ""
                    End If
                Next
                ' Empty slots add nothing, so the stored offsets, which only grew by filled
                ' pieces, match where each piece lands in this string.
                For j = 0 To 16
                    If Not m(j) = "" Then
                        strContent = strContent & m(j)
                    End If
                Next

                ' The text must be set before any Select call, because the selection ranges refer
                ' to positions in this exact string.
                txtDesc.Text = strContent

                ' Slot 0 gets the larger bold font, slots marked "|" get blue italic and all other
                ' slots get plain 12-point black. Setting the colour for every range keeps earlier
                ' styling from carrying over.
                For j = 0 To 16
                    If Not p(j) = "-" & newline.ToString Then
                        If j = 0 Then
                            txtDesc.Select(k(j), p(j))
                            txtDesc.SelectionFont = New Font("Consolas", 14, FontStyle.Bold)
                            txtDesc.SelectionColor = Color.Black
                        ElseIf n(j) = "|" Then
                            txtDesc.Select(k(j), p(j))
                            txtDesc.SelectionFont = New Font("Consolas", 12, FontStyle.Italic)
                            txtDesc.SelectionColor = Color.Blue
                        Else
                            txtDesc.Select(k(j), p(j))
                            txtDesc.SelectionFont = New Font("Consolas", 12)
                            txtDesc.SelectionColor = Color.Black
                        End If
                    End If
                Next
                ' Clears the last selection so the final styled piece is not left highlighted.
                txtDesc.DeselectAll()

                '處理includes,excludes
                txtin.Text = DT.Rows(i).Item(2).ToString
                ' Columns 3 and 4 are Excludes1 and Excludes2, in the same way that column 2 above
                ' is Includes. Their raw text is copied without the styling used for txtDesc.
                txtex1.Text = DT.Rows(i).Item(3).ToString
                txtex2.Text = DT.Rows(i).Item(4).ToString
            Next
        End If 'If DT.Rows.Count > 0 Then
    End Sub
#End Region

#Region "搜尋輸入---------Step1"
    '--------------------搜尋輸入---------Step1---------------------
    Private Sub cboCodeFlag1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCodeFlag1.SelectedIndexChanged
        ' Step-one combo: clears the visible detail boxes for set 1, then renders the chosen code
        ' into txtDesc1. ShowCompleteCode writes the includes and excludes text into the three
        ' local RichTextBoxes passed to it.
        Dim Code As String
        Dim TxDesc As New RichTextBox
        Dim ExDesc1 As New RichTextBox
        Dim ExDesc2 As New RichTextBox

        txtDesc1.Text = ""
        txtin1.Text = ""
        txtex11.Text = ""
        txtex21.Text = ""

        TxDesc.Text = txtin1.ToString
        ExDesc1.Text = txtex11.ToString
        ExDesc2.Text = txtex21.ToString

        ' SelectedItem is an Object and is converted to String on assignment, so the combo's items
        ' must be code strings.
        Code = cboCodeFlag1.SelectedItem
        ShowCompleteCode(Code, txtDesc1, TxDesc, ExDesc1, ExDesc2)
    End Sub
#End Region

#Region "搜尋輸入---------Step2"
    '--------------------搜尋輸入---------Step2---------------------
    Private Sub cboCodeFlag3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCodeFlag3.SelectedIndexChanged
        ' Despite its region name, this handler serves the set numbered 3: cboCodeFlag3 feeds
        ' txtDesc3, with the same clearing and rendering steps as the other step handlers.
        Dim strContent As String
        Dim txtDesc As New RichTextBox
        Dim txtExDesc1 As New RichTextBox
        Dim txtExDesc2 As New RichTextBox

        txtDesc3.Text = ""
        txtin3.Text = ""
        txtex13.Text = ""
        txtex23.Text = ""

        txtDesc.Text = txtin3.ToString
        txtExDesc1.Text = txtex13.ToString
        txtExDesc2.Text = txtex23.ToString
        strContent = cboCodeFlag3.SelectedItem
        ShowCompleteCode(strContent, txtDesc3, txtDesc, txtExDesc1, txtExDesc2)
    End Sub
#End Region

#Region "搜尋輸入---------Step3"
    '--------------------搜尋輸入---------Step3--------------------
    Private Sub cboCodeFlag2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCodeFlag2.SelectedIndexChanged
        ' Serves the set numbered 2: cboCodeFlag2 renders into txtDesc2 after its four boxes are
        ' cleared.
        Dim Code As String
        Dim TxDesc As New RichTextBox
        Dim ExDesc1 As New RichTextBox
        Dim ExDesc2 As New RichTextBox

        txtDesc2.Text = ""
        txtin2.Text = ""
        txtex12.Text = ""
        txtex22.Text = ""

        TxDesc.Text = txtin2.ToString
        ExDesc1.Text = txtex12.ToString
        ExDesc2.Text = txtex22.ToString

        Code = cboCodeFlag2.SelectedItem
        ShowCompleteCode(Code, txtDesc2, TxDesc, ExDesc1, ExDesc2)
    End Sub
#End Region

#Region "搜尋輸入---------Step4"
    '--------------------搜尋輸入---------Step4---------------------
    Private Sub cboCodeFlag4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCodeFlag4.SelectedIndexChanged
        ' Serves set 4: cboCodeFlag4 renders into txtDesc4 after its four boxes are cleared.
        Dim Code As String
        Dim TxDesc As New RichTextBox
        Dim ExDesc1 As New RichTextBox
        Dim ExDesc2 As New RichTextBox

        txtDesc4.Text = ""
        txtin4.Text = ""
        txtex14.Text = ""
        txtex24.Text = ""

        TxDesc.Text = txtin4.ToString
        ExDesc1.Text = txtex14.ToString
        ExDesc2.Text = txtex24.ToString

        Code = cboCodeFlag4.SelectedItem
        ShowCompleteCode(Code, txtDesc4, TxDesc, ExDesc1, ExDesc2)
    End Sub
#End Region

#Region "關鍵字查詢"
    ''' <summary>
    ''' Adds one radio button per string to TabPage6 in a grid nine columns wide, starting at x 350,
    ''' with columns 70 pixels apart and rows 30 apart. An empty array adds nothing.
    ''' </summary>
    Private Sub CreateRdo(ByVal rdo() As String)
        Dim XStart As Integer = 350
        Dim YStart As Integer = 17
        Dim ColCounter As Integer = 0
        Dim Cols As Integer = 9
        Dim XSpace As Integer = 70
        Dim YSpace As Integer = 30
        Dim I As Integer

        If UBound(rdo) > -1 Then
            For I = 0 To UBound(rdo)
                If (I Mod Cols = 0) Then '當一行放不下的時候
                    ColCounter += 1
                End If

                rad = New RadioButton
                rad.Location = New Point(XStart + XSpace * (I Mod Cols), YStart + YSpace * ColCounter)
                ' The name is the prefix string itself. radClick reads it back, and RemoveRdo
                ' finds the button again by that name.
                rad.Name = rdo(I)
                rad.Text = rdo(I)
                rad.Size = New Size(66, 20)
                rad.Cursor = Cursors.Hand
                ' Every button shares one handler; the sender tells which prefix was chosen.
                AddHandler rad.Click, AddressOf radClick
                TabPage6.Controls.Add(rad)
            Next I
        End If
    End Sub

    ''' <summary>
    ''' Lists the codes under the prefix stored in the clicked radio button's Name.
    ''' </summary>
    Private Sub radClick(ByVal send As Object, ByVal e As EventArgs)
        ShowFourCode(CType(send, RadioButton).Name)
    End Sub

    ''' <summary>
    ''' Fills dgvKeyword2 with code and English description for every flagged row whose code begins
    ''' with txtcode, sorted by code. When no row matches, it restores the keyword input controls,
    ''' hides the wait indicator and tells the user nothing was found.
    ''' </summary>
    Private Sub ShowFourCode(ByVal txtcode As String)
        Dim strSql As String

        dgvKeyword2.DataSource = Nothing

        dgvKeyword2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        '-----------------------------------------------
        strSql = "select code,engdesc from ICD10_desc where"
        ' The prefix length is used as the left() width. For example, "A01" gives
        ' left(code,3)='A01', which matches A01, A010 and A011 but not A02.
        strSql &= " left(code," & txtcode.Length & ")='" & Replace(txtcode, "'", "''") & "'"
        strSql &= " and Flag=true order by code asc"

        Dim DT As DataTable
        DT = CM.GetData(strSql)
        ' Lets the form repaint between the blocking query and the grid binding.
        System.Windows.Forms.Application.DoEvents()

        If DT.Rows.Count > 0 Then
            dgvKeyword2.DataSource = DT
            dgvKeyword2.Columns(0).HeaderText = "CM碼"
            System.Windows.Forms.Application.DoEvents()
            dgvKeyword2.Columns(1).HeaderText = "英文說明"
            ' Mono 6.8 does not apply AllCells sizing when DataSource is set, so the columns are sized here.
            dgvKeyword2.AutoResizeColumns()
            System.Windows.Forms.Application.DoEvents()

        Else
            ' The no-result path hands control back to the user: the button and text box are
            ' enabled, the busy label and animation are hidden, and the keyword text is selected
            ' so it can be retyped at once.
            btnKeyword2.Enabled = True
            txtKeyword2.Enabled = True
            Label22.Visible = False
            ShowWaitGif(PictureBox6, False)
            MsgBox("找不到要查詢的資料")
            txtKeyword2.SelectAll()
            txtKeyword2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Removes from TabPage6 and disposes every control whose Name equals one of the given strings.
    ''' These are the same names CreateRdo gave its buttons, so passing the array used to create
    ''' them clears them again.
    ''' </summary>
    Private Sub RemoveRdo(ByVal rdo() As String)
        Dim i As Integer
        If UBound(rdo) > -1 Then
            For i = 0 To UBound(rdo)
                For Each ctl As Control In Me.TabPage6.Controls
                    If ctl.Name = rdo(i) Then
                        Me.TabPage6.Controls.Remove(ctl)
                        ctl.Dispose()
                    End If
                Next
            Next
        End If
    End Sub

#End Region

#Region "查詢"
    ''' <summary>
    ''' Resets the batch grid to an unbound, three-column layout and clears the result count in the
    ''' status bar.
    ''' </summary>
    Private Sub ClearBatchView()
        DataGridView2.DataSource = Nothing
        CreateBatchViewHeader()
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds DataGridView2's columns so their DataPropertyName values match the column names
    ''' that SelSql selects for the current option.
    ''' </summary>
    Private Sub CreateBatchViewHeader()
        Dim MyColumn As New DataGridViewColumn
        Dim J As Integer
        J = 2

        DataGridView2.Columns.Clear()
        ' Each new column is inserted at index 0, so building J = 2, 1, 0 ends with Code at index
        ' 0, the content column at index 1 and the hidden column at index 2.
        ' DataGridView2_CellClick depends on this, since it reads index 0 and reacts to index 1.
        For J = J To 0 Step -1
            DataGridView2.Columns.Insert(0, New DataGridViewTextBoxColumn)
            MyColumn = DataGridView2.Columns(0)
            ' This name is only a starting value; every Case below sets its own Name, except the
            ' content column when neither option is checked.
            DataGridView2.Columns(0).Name = "標楷體"
            Select Case J
                Case 1
                    With MyColumn
                        ' Rab9 queries return eng and Rab10 queries return eng_des, so the bound
                        ' property follows the option that SelSql will use.
                        If Rab9.Checked = True Then
                            .Name = "eng"
                            .DataPropertyName = "eng"
                        End If
                        If Rab10.Checked = True Then
                            .Name = "eng_des"
                            .DataPropertyName = "eng_des"
                        End If
                        .HeaderText = "內容"
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .Width = 2000
                        .Visible = True
                    End With
                Case 0
                    With MyColumn
                        .Name = "Code"
                        .HeaderText = "診斷碼(Code)"
                        .DataPropertyName = "Code"
                        .Width = 160
                        .Visible = True
                    End With
                ' The third column has no bound property and stays hidden.
                Case Else
                    With MyColumn
                        .Name = ""
                        .HeaderText = ""
                        .DataPropertyName = ""
                        .Visible = False
                    End With
            End Select
        Next J
    End Sub
    ''' <summary>
    ''' Builds and runs the batch query for the checked option, adding a filter for each combo that
    ''' has a real choice, and binds the result to DataGridView2. The status bar then shows the row
    ''' count, no data, or no table.
    ''' </summary>
    Private Sub SelSql()
        Dim QueryString As String
        Dim myCon As OleDbConnection
        Dim myAdapter As OleDbDataAdapter
        Dim SQLSelect As DataSet

        QueryString = ""
        myCon = New OleDbConnection(cntxt)
        SQLSelect = New DataSet()

        If Rab9.Checked = True Then
            ' "where 1=1" lets every filter below be appended as " And ..." without tracking
            ' whether it is the first one.
            QueryString = "select code,eng from ICD10_CM_desc_2 where 1=1 "
        End If

        If Rab10.Checked = True Then
            QueryString = "select  code,eng_des from ICD10_CM_desc  where 1=1 "
        End If

        If Not ComboBox1.Text = "請選擇" Then
            QueryString = QueryString & " And dept='" & Replace(ComboBox1.Text, "'", "''") & "'"
        End If
        ' The sub-department filter applies only while ComboBox3 is shown.
        ' ComboBox1_SelectedIndexChanged hides it when the department has too few sub-departments.
        If Not ComboBox3.Text = "請選擇" And ComboBox3.Visible = True Then
            QueryString = QueryString & " And Sub_Dept='" & Replace(ComboBox3.Text, "'", "''") & "' "
        End If
        If Not ComboBox2.Text = "請選擇" Then
            Dim Search As String
            Search = ""

            ' The item combo matches icd9 for Rab9 and eng for Rab10, the same columns
            ' ComboBox2_Click reads its choices from. For example, with Rab10, a department and an
            ' item chosen, the query ends "And dept='…' And eng='…' Order by Code".
            If Rab9.Checked = True Then
                If InStr(ComboBox2.Text, "'") > 0 Then
                    Search = Replace(ComboBox2.Text, "'", "''")
                Else
                    Search = ComboBox2.Text
                End If
                QueryString = QueryString & " And icd9 ='" & Search & "'"
            End If
            If Rab10.Checked = True Then
                QueryString = QueryString & " And eng='" & Replace(ComboBox2.Text, "'", "''") & "'"
            End If

        End If
        QueryString = QueryString & " Order by Code "
        myAdapter = New OleDbDataAdapter(QueryString, myCon)
        ' The busy label and animation are shown, and DoEvents paints them before Fill blocks the
        ' UI thread.
        Label23.Visible = True
        ShowWaitGif(PictureBox2, True)
        System.Windows.Forms.Application.DoEvents()
        ' Fill opens the closed connection itself and closes it again afterwards.
        myAdapter.Fill(SQLSelect)

        ' A query that yields no result set leaves the DataSet with no tables, which is reported
        ' separately from an empty table.
        If Not SQLSelect.Tables.Count = 0 Then
            DataGridView2.DataSource = SQLSelect.Tables(0).DefaultView
            If SQLSelect.Tables(0).Rows.Count > 0 Then
                ToolStripStatusLabel1.ForeColor = Color.Blue
                ToolStripStatusLabel1.Text = "搜尋完畢,共有: " & SQLSelect.Tables(0).Rows.Count & " 筆"
            Else
                ToolStripStatusLabel1.ForeColor = Color.Red
                ToolStripStatusLabel1.Text = "搜尋無資料...."
            End If
        Else
            ToolStripStatusLabel1.ForeColor = Color.Red
            ToolStripStatusLabel1.Text = "尚無資料表...."
        End If
        Label23.Visible = False
        ShowWaitGif(PictureBox2, False)
    End Sub

    ''' <summary>
    ''' Clears the grid, then requires one of the two options before rebuilding the header and
    ''' querying.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ClearBatchView()
        If Rab9.Checked = False And Rab10.Checked = False Then
            MsgBox("請選擇選項", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Rab9.Checked = True Then
            CreateBatchViewHeader()
            SelSql()
        End If
        If Rab10.Checked = True Then
            CreateBatchViewHeader()
            SelSql()
        End If

    End Sub

    ''' <summary>
    ''' Fills the department combo with the placeholder item first, then a fixed department list
    ''' that depends on the checked option; Rab10 offers more departments than Rab9.
    ''' </summary>
    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.Click, ComboBox1.Enter
        ' Also filled on Enter: Mono opens the drop-down before Click is raised, so items added in
        ' Click alone show only on the next click.
        Dim SQLSelect As String
        Dim myCon As OleDbConnection
        Dim myCom As OleDbCommand
        Dim myDR As OleDbDataReader

        SQLSelect = ""
        myCon = New OleDbConnection(cntxt)
        myCom = New OleDbCommand
        myCom.Connection = myCon
        ' The list is cleared on each Click or Enter, so it is rebuilt from scratch every time
        ' rather than growing.
        ComboBox1.Items.Clear()

        If Rab10.Checked = True Then
            SQLSelect = "select Distinct Dept from ICD10_CM_Desc"
            myCon.Open()
            myCom.CommandText = SQLSelect
            myDR = myCom.ExecuteReader
            ComboBox1.Items.Add("請選擇")
            ComboBox1.Items.Add("內科")
            ComboBox1.Items.Add("外科")
            ComboBox1.Items.Add("婦產科")
            ComboBox1.Items.Add("小兒科")
            ComboBox1.Items.Add("家醫科")
            ComboBox1.Items.Add("骨科")
            ComboBox1.Items.Add("神經科")
            ComboBox1.Items.Add("神經外科")
            ComboBox1.Items.Add("胸腔科")
            ComboBox1.Items.Add("耳鼻喉科")
            ComboBox1.Items.Add("皮膚科")
            ComboBox1.Items.Add("眼科")
            ComboBox1.Items.Add("精神科")
            ComboBox1.Items.Add("復健科")
            ComboBox1.Items.Add("牙科")
            ComboBox1.Items.Add("放射線科")
            ComboBox1.Items.Add("放射腫瘤科學科")
            ComboBox1.Items.Add("麻醉科")
            ComboBox1.Items.Add("新生兒科")
            ComboBox1.Items.Add("風濕免疫科")
            ComboBox1.Items.Add("核醫科")
            ComboBox1.Items.Add("放射診斷科")
            ComboBox1.Items.Add("疼痛科")
            ComboBox1.Items.Add("潛醫科")
            ComboBox1.Items.Add("急診醫學科")
        End If
        If Rab9.Checked = True Then
            SQLSelect = "select Distinct Dept from ICD10_CM_Desc_2"
            myCon.Open()
            myCom.CommandText = SQLSelect
            myDR = myCom.ExecuteReader
            ComboBox1.Items.Add("請選擇")
            ComboBox1.Items.Add("內科")
            ComboBox1.Items.Add("外科")
            ComboBox1.Items.Add("婦產科")
            ComboBox1.Items.Add("小兒科")
            ComboBox1.Items.Add("家醫科")
            ComboBox1.Items.Add("骨科")
            ComboBox1.Items.Add("神經科")
            ComboBox1.Items.Add("神經外科")
            ComboBox1.Items.Add("耳鼻喉科")
            ComboBox1.Items.Add("皮膚科")
            ComboBox1.Items.Add("眼科")
            ComboBox1.Items.Add("精神科")
            ComboBox1.Items.Add("復健科")
        End If
        myCon.Close()
    End Sub

    ''' <summary>
    ''' Choosing a real department resets the later choices and decides which of the next controls
    ''' appear. Choosing the placeholder hides all of them.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        If Not ComboBox1.Text = "請選擇" Then
            ComboBox3.Text = "請選擇"
            ' Called directly to fill ComboBox3 for the new department before its item count is
            ' checked.
            Call ComboBox3_Click(0, System.EventArgs.Empty)
            ' More than two items means the placeholder plus at least two sub-departments. A
            ' department with one distinct sub-department gives a count of 2, so its
            ' sub-department combo stays hidden and SelSql ignores it.
            If ComboBox3.Items.Count > 2 Then
                ComboBox3.Visible = True
                Label25.Visible = True
            Else
                ComboBox3.Visible = False
                Label25.Visible = False
            End If
            ComboBox2.Text = "請選擇"
            ComboBox2.Visible = True
            Label26.Visible = True
            Button2.Visible = True
        Else
            ' With no department chosen, the item combo, its label, the search button and the
            ' sub-department controls are all hidden.
            ComboBox2.Visible = False
            Label26.Visible = False
            Button2.Visible = False
            ComboBox3.Visible = False
            Label25.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the item combo with the distinct values of the column that SelSql will filter on,
    ''' limited by the same department and visible sub-department filters. This way any listed item
    ''' belongs to the current selection.
    ''' </summary>
    Private Sub ComboBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.Click, ComboBox2.Enter
        ' Also filled on Enter: Mono opens the drop-down before Click is raised, so items added in
        ' Click alone show only on the next click.
        Dim SQLSelect As String
        Dim myCon As OleDbConnection
        Dim myCom As OleDbCommand
        Dim myDR As OleDbDataReader

        SQLSelect = ""
        myCon = New OleDbConnection(cntxt)
        myCom = New OleDbCommand
        myCom.Connection = myCon
        ComboBox2.Items.Clear()

        If Rab10.Checked = True Then
            SQLSelect = "select Distinct eng from ICD10_CM_Desc Where 1=1"
            If Not ComboBox1.Text = "請選擇" Then
                SQLSelect = SQLSelect & " And dept='" & Replace(ComboBox1.Text, "'", "''") & "'"
            End If
            If Not ComboBox3.Text = "請選擇" And ComboBox3.Visible = True Then
                SQLSelect = SQLSelect & " And Sub_Dept='" & Replace(ComboBox3.Text, "'", "''") & "' "
            End If
            myCon.Open()
            myCom.CommandText = SQLSelect
            myDR = myCom.ExecuteReader
            ComboBox2.Items.Add("請選擇")
            Do While myDR.Read
                ComboBox2.Items.Add(myDR(0).ToString)
            Loop
        End If

        If Rab9.Checked = True Then
            SQLSelect = "select Distinct icd9 from ICD10_CM_Desc_2 Where 1=1"
            If Not ComboBox1.Text = "請選擇" Then
                SQLSelect = SQLSelect & " And dept='" & Replace(ComboBox1.Text, "'", "''") & "'"
            End If
            If Not ComboBox3.Text = "請選擇" And ComboBox3.Visible = True Then
                SQLSelect = SQLSelect & " And Sub_Dept='" & Replace(ComboBox3.Text, "'", "''") & "' "
            End If
            myCon.Open()
            myCom.CommandText = SQLSelect
            myDR = myCom.ExecuteReader
            ComboBox2.Items.Add("請選擇")
            Do While myDR.Read
                ComboBox2.Items.Add(myDR(0).ToString)
            Loop
        End If
        myCon.Close()
    End Sub


    ''' <summary>
    ''' CheckedChanged fires both when the option is set and when it is cleared; only setting it
    ''' resets the filters to the department step and empties the grid.
    ''' </summary>
    Private Sub Rab10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rab10.CheckedChanged

        If Rab10.Checked = True Then
            ComboBox1.Text = "請選擇"
            ComboBox1.Visible = True
            Label24.Visible = True
            ComboBox2.Text = "請選擇"
            ComboBox2.Visible = False
            Button2.Visible = False
            Label26.Visible = False
            '清除dataGirdview2
            ClearBatchView()


        End If
    End Sub


    Private Sub Rab9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rab9.CheckedChanged


        If Rab9.Checked = True Then
            ' Unlike the Rab10 handler, this one also empties the department list, which
            ' ComboBox1_Click refills for the new option on the next Click or Enter.
            ComboBox1.Items.Clear()
            ComboBox1.Text = "請選擇"
            ComboBox1.Visible = True
            Label24.Visible = True
            ComboBox2.Text = "請選擇"
            ComboBox2.Visible = False
            Button2.Visible = False
            Label26.Visible = False
            '清除dataGirdview2
            ClearBatchView()


        End If
    End Sub
    ''' <summary>
    ''' Opens the detail dialog for the clicked row's code.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim i As Integer
        Dim j As Integer
        Dim strcode As String
        i = e.RowIndex
        j = e.ColumnIndex
        ' Row index -1 is the header row. Only clicks on the content column open the detail
        ' window, for the code in column 0 of the clicked row.
        If i > -1 And j = 1 Then
            strcode = FixCode(DataGridView2.Rows(i).Cells(0).Value.ToString)
            If Not strcode = "" Then

                ' The dialog is modal, so this handler waits until the user closes it and then
                ' releases it.
                Dim dlg As New frmContent
                dlg.icdCode = strcode
                dlg.ShowDialog()
                dlg.Dispose()
                dlg.Close()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking a real item runs the search at once. Picking the placeholder empties both the item
    ''' list and the grid.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If Not ComboBox2.Text = "請選擇" Then
            SelSql()
        Else
            ComboBox2.Items.Clear()
            ClearBatchView()
        End If

    End Sub

#End Region

#Region "關鍵字查詢DataGridView onlick"
    ''' <summary>
    ''' Opens the detail dialog for a keyword result when a cell in the code column (index 0) of a
    ''' data row is clicked.
    ''' </summary>
    Private Sub dgvKeyword_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKeyword.CellClick
        Dim i As Integer
        Dim j As Integer
        Dim strcode As String
        i = e.RowIndex
        j = e.ColumnIndex
        If i > -1 And j = 0 Then
            ' The code is taken from the first entry of SelectedCells, not from e.RowIndex, so it
            ' follows the grid's current selection.
            strcode = FixCode(dgvKeyword.SelectedCells(0).Value.ToString)
            If Not strcode = "" Then

                Dim dlg As New frmContent
                dlg.icdCode = strcode
                dlg.ShowDialog()
                dlg.Dispose()
                dlg.Close()

            End If
        End If
    End Sub
#End Region

#Region "Description Copy"
    ''' <summary>
    ''' A right-click copies the selected description text to the clipboard; with no selection,
    ''' nothing is copied.
    ''' </summary>
    Private Sub txtDesc1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDesc1.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                If Not txtDesc1.SelectedText = "" Then
                    System.Windows.Forms.Clipboard.SetDataObject(txtDesc1.SelectedText)
                End If
        End Select
    End Sub

    Private Sub txtDesc3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDesc3.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                If Not txtDesc3.SelectedText = "" Then
                    System.Windows.Forms.Clipboard.SetDataObject(txtDesc3.SelectedText)
                End If
        End Select
    End Sub

    Private Sub txtDesc2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDesc2.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                If Not txtDesc2.SelectedText = "" Then
                    System.Windows.Forms.Clipboard.SetDataObject(txtDesc2.SelectedText)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Fills the sub-department combo with the placeholder plus the distinct Sub_Dept values for
    ''' the chosen department, from the table that belongs to the checked option.
    ''' </summary>
    Private Sub ComboBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.Click, ComboBox3.Enter
        ' Also filled on Enter: Mono opens the drop-down before Click is raised, so items added in
        ' Click alone show only on the next click.
        Dim SQLSelect As String
        Dim myCon As OleDbConnection
        Dim myCom As OleDbCommand
        Dim myDR As OleDbDataReader

        SQLSelect = ""
        myCon = New OleDbConnection(cntxt)
        myCom = New OleDbCommand
        myCom.Connection = myCon
        ComboBox3.Items.Clear()

        If Rab10.Checked = True Then
            SQLSelect = "select Distinct Sub_Dept from ICD10_CM_Desc Where 1=1"
            If Not ComboBox1.Text = "請選擇" Then
                SQLSelect = SQLSelect & " And dept='" & Replace(ComboBox1.Text, "'", "''") & "'"
            End If
            myCon.Open()
            myCom.CommandText = SQLSelect
            myDR = myCom.ExecuteReader
            ComboBox3.Items.Add("請選擇")
            Do While myDR.Read
                ComboBox3.Items.Add(myDR(0).ToString)
            Loop
        End If

        If Rab9.Checked = True Then
            SQLSelect = "select Distinct Sub_Dept from ICD10_CM_Desc_2 Where 1=1"
            If Not ComboBox1.Text = "請選擇" Then
                SQLSelect = SQLSelect & " And dept='" & Replace(ComboBox1.Text, "'", "''") & "'"
            End If
            myCon.Open()
            myCom.CommandText = SQLSelect
            myDR = myCom.ExecuteReader
            ComboBox3.Items.Add("請選擇")
            Do While myDR.Read
                ComboBox3.Items.Add(myDR(0).ToString)
            Loop
        End If
        myCon.Close()

    End Sub

    ''' <summary>
    ''' A new sub-department changes which items apply, so the item combo is set back to the
    ''' placeholder.
    ''' </summary>
    Private Sub ComboBox3_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedValueChanged
        ComboBox2.Text = "請選擇"
    End Sub
#End Region

#Region "清除欄位資料"
    ''' <summary>
    ''' Clears both query boxes for step one and puts the cursor back in its auto-complete box.
    ''' Buttons 4 to 6 do the same for sets 3, 2 and 4.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        txtQuery1.Text = ""
        txtQuery1Auto.Text = ""
        txtQuery1Auto.Focus()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txtQuery3.Text = ""
        txtQuery3Auto.Text = ""
        txtQuery3Auto.Focus()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        txtQuery2.Text = ""
        txtQuery2Auto.Text = ""
        txtQuery2Auto.Focus()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        txtQuery4.Text = ""
        txtQuery4Auto.Text = ""
        txtQuery4Auto.Focus()
    End Sub

    ''' <summary>
    ''' Clears the keyword text and unbinds its result grid.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        txtKeyword.Text = ""
        dgvKeyword.DataSource = Nothing
        txtKeyword.Focus()
    End Sub

    ''' <summary>
    ''' Clears the prefix search, unbinds its grid and removes the radio buttons whose names are in
    ''' RdoArray.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        txtKeyword2.Text = ""
        dgvKeyword2.DataSource = Nothing

        RemoveRdo(RdoArray) '送入Ubound RdoArray 用來移除Redio Button

        txtKeyword2.Focus()
    End Sub
#End Region
End Class
