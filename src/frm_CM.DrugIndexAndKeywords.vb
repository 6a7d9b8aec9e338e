' Implements the ICD-10 drug index tree, the code detail view and two keyword searches on this
' form. keyQuery4 turns the words typed into txtQuery4 into ANDed LIKE tests on substance and
' groups the hits under first-letter roots through AddNodes4. In browse mode, RadioButton7 seeds
' fixed roots with placeholder children, and BeforeExpand swaps each placeholder for rows whose
' Parentid starts with the root text. AutoFlag4 is shared by the AfterSelect and BeforeExpand
' handlers and is cleared after every expand. A dgvCM4 selection builds a query over the code and
' its shorter prefixes, and ChkData_e writes that into the include, exclude and styled description
' boxes.
Imports System.Data.OleDb

Partial Public Class frm_CM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds trvIndex4 from txtQuery4 so that every word must appear somewhere in substance. For
    ''' example, "asp acid" yields "( [substance] like '%asp%' and  [substance] like '%acid%') ".
    ''' </summary>
    Private Sub keyQuery4()
        trvIndex4.Nodes.Clear()

        Dim sqlstr4 As String = ""
        Dim wcode_array() As String
        ' CollapseSpaces leaves single spaces, so Split yields no empty words between them. An
        ' empty box still yields one empty word, giving like '%%', which matches every substance.
        Dim search_word As String = CollapseSpaces(CollapseSpaces(txtQuery4.Text.Trim))

        wcode_array = search_word.Split(New Char() {" "c})

        ' With one word the group opens and closes on the same condition and the loop ends. With
        ' several words, the first opens "(", the middle ones append " and ", and the last closes
        ' ")". Apostrophes are doubled so a word cannot end the SQL literal early.
        For i As Integer = 0 To UBound(wcode_array)
            If UBound(wcode_array) = 0 Then
                sqlstr4 = "( [substance] like '%" & Replace(wcode_array(i), "'", "''").Trim & "%') "
                Exit For
            ElseIf i = 0 Then
                sqlstr4 = "( [substance] like '%" & Replace(wcode_array(i), "'", "''").Trim & "%' and "
            ElseIf i <> UBound(wcode_array) Then
                sqlstr4 += " [substance] like '%" & Replace(wcode_array(i), "'", "''").Trim & "%' and "
            Else
                sqlstr4 += " [substance] like '%" & Replace(wcode_array(i), "'", "''").Trim & "%') "
            End If
        Next

        ' The first column, left(substance,1), becomes the root key in AddNodes4. The second
        ' column becomes the child under that root.
        Dim sqlstr As String = "select left(substance,1),substance " & _
                               " from ICD10_drug_index where " & sqlstr4 & " order by left(substance,1),substance"

        Dim dt As DataTable = CM.GetData(sqlstr)
        Dim row_array1, row_array2 As DataRow()

        If dt.Rows.Count <> 0 Then

            ' DataTable.Select compares without case by default, so "With" rows also land here.
            ' They are added first, which puts their root node and child ahead of the rest of the
            ' tree.
            row_array1 = dt.Select("substance='with'")

            If row_array1.Length > 0 Then
                For i As Integer = 0 To row_array1.Length - 1
                    AddNodes4(row_array1(i).Item(0).ToString, row_array1(i).Item(1).ToString)
                Next
            End If

            ' The sort argument re-orders the remaining rows by substance alone, whatever order
            ' the SQL returned.
            row_array2 = dt.Select("substance<>'with'", "substance")

            If row_array2.Length > 0 Then
                For i As Integer = 0 To row_array2.Length - 1
                    AddNodes4(row_array2(i).Item(0).ToString, row_array2(i).Item(1).ToString)
                Next

            End If

        Else
            ' No match leaves the tree empty, because it was cleared at entry.
            MsgBox("搜尋不到所輸入資料!")
        End If
    End Sub
    ''' <summary>
    ''' Adds root and child nodes without duplicates. Roots are stored upper-cased, but
    ''' TreeNodeCollection key lookups ignore case, so a lowercase first letter still finds its
    ''' upper-cased root. A substance already under that root is not added a second time.
    ''' </summary>
    Private Sub AddNodes4(ByVal root_id As String, ByVal now_id As String)
        Dim iIdx As Integer = trvIndex4.Nodes.IndexOfKey(root_id)

        If iIdx = -1 Then
            trvIndex4.Nodes.Add(root_id.ToUpper, root_id.ToUpper)
        End If
        iIdx = trvIndex4.Nodes.Item(root_id).Nodes.IndexOfKey(now_id)

        If iIdx = -1 Then
            trvIndex4.Nodes(root_id).Nodes.Add(now_id, now_id)
        End If
    End Sub
    Private Sub trvIndex4_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvIndex4.AfterSelect
        ' AutoFlag4 selects between the two selection routines. BeforeExpand resets it to False
        ' after every expand.
        If AutoFlag4 = False Then
            AfterSelect41()
        Else
            AfterSelect42()
        End If
    End Sub
    Private Sub trvIndex4_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvIndex4.BeforeExpand
        ' Sorting is turned off so the lazily loaded children keep the CInt(SortID) order from the
        ' query.
        trvIndex4.Sorted = False

        ' Children are loaded only in browse mode and only for a user-driven expand. An expand
        ' made while AutoFlag4 is True skips the load, and that skips only one load, because the
        ' flag is cleared at the end either way.
        If RadioButton7.Checked = True And AutoFlag4 = False Then

            Dim dt As New DataTable

            cleartxt4()

            If e.Node.Level = 0 Then
                ' This removes the empty placeholder child added by RadioButton7_CheckedChanged,
                ' and any children from an earlier expand, so rows are not duplicated.
                e.Node.Nodes.Clear()

                ' Parentid is matched as a prefix of the node text, so root "A" pulls every row
                ' whose Parentid begins with A. CInt makes "10" sort after "9" rather than after
                ' "1".
                Dim sql1 As String = "select substance" & _
                " from ICD10_drug_index where Parentid like '" & Replace(e.Node.Text, "'", "''") & "%' " & _
                        "order by CInt(SortID)"

                dt = CM.GetData(sql1)
                If dt.Rows.Count > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        e.Node.Nodes.Add(dt.Rows(i)(0).ToString, dt.Rows(i)(0).ToString)
                    Next
                End If

            End If
        End If
        AutoFlag4 = False


    End Sub
    Private Sub dgvCM4_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvCM4.SelectionChanged

        ' The detail boxes are cleared on every selection change, even when the checks below skip
        ' the reload.
        cleartxt4()

        If dgvCM4First = False Then

            If dgvCM4.SelectedCells.Count > 0 Then
                ' The reload runs on the first selection after dgvCM4FirstSelect is set, and then
                ' only when the current cell is not in column 0.
                If dgvCM4FirstSelect = True Or dgvCM4.CurrentCell.ColumnIndex > 0 Then
                    dgvCM4FirstSelect = False
                    Dim Icode As String = FixCode(dgvCM4.SelectedCells.Item(0).Value.ToString)
                    ' An empty code after FixCode stops here, leaving the boxes cleared.
                    If Icode = "" Then Exit Sub

                    Dim strCode As String = " code ='" & Icode.Replace("'", "''") & "'"
                    ' This adds each shorter prefix down to three characters, restricted to rows
                    ' with flag false. For "A0101" (length 5), i runs from 1 to 2 and adds "A010"
                    ' and "A01". A code of three characters or fewer matches only itself.
                    For i = 1 To Icode.Length - 3

                        strCode = strCode & " or (code ='" & Mid(Icode, 1, Icode.Length - i).Replace("'", "''") & "' and flag= false)"
                    Next
                    ' A prefix sorts before its longer codes, so Desc order lists the selected
                    ' code first and its parent categories after it. ChkData_e then writes the
                    ' most specific text at the top.
                    Dim sqlstr As String = "select engdesc,chtdesc,Includes,Excludes1,Excludes2,Flag,other1,other2,other3,other4,other5,other6,other7,other8,other9,other10,other11,other12,other13,other14,other15,other16,CC_MCC,Code from ICD10_desc  where " & strCode & "  order by Code Desc "

                    ChkData_e(Icode, sqlstr)
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Each result row gets a block of 17 slots in Desc: slot 0 holds engdesc and slots 1 to 16
    ''' hold other1 to other16. With 3 rows the arrays hold 51 entries, and row i uses indices 17*i
    ''' to 17*i+16. k always equals i.
    ''' </summary>
    Public Sub ChkData_e(icode As String, Sql As String) '顯示索引頁與內容頁
        Dim DescStart As Integer = 0
        Dim sReturn As String = vbNewLine & vbNewLine
        Dim DescShift1 As String = "  "
        Dim DescShift2 As String = "  "
        ' QTYShift is sReturn's length (4): Mono's RichTextBox keeps each vbCrLf as two characters.
        ' For example, a header "A00 : Cholera" (13 chars) starts at 0 and the next line starts at 17.
        Dim QTYShift As Integer = sReturn.Length

        txtCode4.Text = icode

        Dim dt As DataTable = CM.GetData(Sql)
        Dim nRows As Integer = dt.Rows.Count
        Dim i As Integer

        If nRows > 0 Then

            Dim uDesc As String
            Dim k As Integer = -1
            ' Unfilled slots stay Nothing, which compares equal to "" in VB, so the layout loop
            ' skips them.
            Dim Desc(17 * nRows - 1) As String
            Dim LenAry(17 * nRows - 1) As String
            Dim StartAry(17 * nRows - 1) As String
            Dim StyleAry(17 * nRows - 1) As String

            For i = 0 To nRows - 1

                Dim bFound As Boolean = False
                k = k + 1

                Desc(k * 17) = dt.Rows(i)("engdesc").ToString.Trim
                If Desc(k * 17) <> "" Then bFound = True

                If dt.Rows(i)("other1").ToString.Trim <> "" Then
                    Desc(k * 17 + 1) = dt.Rows(i)("other1").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other2").ToString.Trim <> "" Then
                    Desc(k * 17 + 2) = dt.Rows(i)("other2").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other3").ToString.Trim <> "" Then
                    Desc(k * 17 + 3) = dt.Rows(i)("other3").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other4").ToString.Trim <> "" Then
                    Desc(k * 17 + 4) = dt.Rows(i)("other4").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other5").ToString.Trim <> "" Then
                    Desc(k * 17 + 5) = dt.Rows(i)("other5").ToString.Trim

                    bFound = True
                End If

                If dt.Rows(i)("other6").ToString.Trim <> "" Then
                    Desc(k * 17 + 6) = dt.Rows(i)("other6").ToString.Trim

                    bFound = True
                End If

                If dt.Rows(i)("other7").ToString.Trim <> "" Then
                    Desc(k * 17 + 7) = dt.Rows(i)("other7").ToString.Trim

                    bFound = True
                End If
                If dt.Rows(i)("other8").ToString.Trim <> "" Then
                    Desc(k * 17 + 8) = dt.Rows(i)("other8").ToString.Trim

                    bFound = True
                End If
                If dt.Rows(i)("other9").ToString.Trim <> "" Then
                    Desc(k * 17 + 9) = dt.Rows(i)("other9").ToString.Trim

                    bFound = True
                End If

                If dt.Rows(i)("other10").ToString.Trim <> "" Then
                    Desc(k * 17 + 10) = dt.Rows(i)("other10").ToString.Trim

                    bFound = True
                End If
                If dt.Rows(i)("other11").ToString.Trim <> "" Then
                    Desc(k * 17 + 11) = dt.Rows(i)("other11").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other12").ToString.Trim <> "" Then
                    Desc(k * 17 + 12) = dt.Rows(i)("other12").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other13").ToString.Trim <> "" Then
                    Desc(k * 17 + 13) = dt.Rows(i)("other13").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other14").ToString.Trim <> "" Then
                    Desc(k * 17 + 14) = dt.Rows(i)("other14").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other14").ToString.Trim <> "" Then
                    Desc(k * 17 + 14) = dt.Rows(i)("other14").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other15").ToString.Trim <> "" Then
                    Desc(k * 17 + 15) = dt.Rows(i)("other15").ToString.Trim
                    bFound = True
                End If

                If dt.Rows(i)("other16").ToString.Trim <> "" Then
                    Desc(k * 17 + 16) = dt.Rows(i)("other16").ToString.Trim
                    bFound = True
                End If
                ' The header gets its "code : " prefix only when engdesc or any other column had
                ' text. If engdesc is empty, slot 0 stays empty and no header line is written,
                ' even when other lines are present.
                If bFound Then
                    Desc(k * 17) = dt.Rows(i)("code").ToString.Trim & " : " & Desc(k * 17)

                    ' Only the row whose code equals the requested code drives the flag label.
                    ' Flag is compared with "False", the text form of a Boolean False.
                    If dt.Rows(i)("Code").ToString.Trim = icode Then
                        If dt.Rows(i)("Flag").ToString.Trim = "False" Then
                            labCodeFlag4.Text = "＊＊不完整代碼"
                            ShowCode(lblCodeFlag4, cboCodeFlag4, txtCode4)

                            labCodeFlag4.Visible = True

                        Else
                            labCodeFlag4.Text = ""
                            labCodeFlag4_1.Text = ""

                        End If

                    End If
                    ' The CC or MCC marker comes from the exact-code row. CC shows in black, MCC
                    ' in blue, and any other value hides the label.
                    If txtCode4.Text = dt.Rows(i)("code").ToString.Trim Then
                        Label30.Text = dt.Rows(i)("CC_MCC").ToString
                        If dt.Rows(i)("CC_MCC").ToString.Trim = "CC" Then
                            Label30.Visible = True
                            Label30.ForeColor = Color.Black
                        ElseIf dt.Rows(i)("CC_MCC").ToString.Trim = "MCC" Then
                            Label30.Visible = True
                            Label30.ForeColor = Color.Blue
                        Else
                            Label30.Visible = False
                        End If
                    End If

                End If

                If dt.Rows(i)("Includes").ToString.Trim <> "" Then
                    ' Each row appends its line to whatever the box already holds, so parent
                    ' categories follow the selected code in the same Desc order.
                    txtin4.Text = txtin4.Text & dt.Rows(i)("code").ToString.Trim & " : " & dt.Rows(i)("Includes").ToString.Trim & vbNewLine
                End If

                If dt.Rows(i)("Excludes1").ToString.Trim <> "" Then
                    txtex14.Text = txtex14.Text & dt.Rows(i)("code").ToString.Trim & " : " & dt.Rows(i)("Excludes1").ToString.Trim & vbNewLine
                End If

                If dt.Rows(i)("Excludes2").ToString.Trim <> "" Then
                    txtex24.Text = txtex24.Text & dt.Rows(i)("code").ToString.Trim & " : " & dt.Rows(i)("Excludes2").ToString.Trim & vbNewLine
                End If

            Next

            ' Scroll bars appear only when a box has content, so empty boxes show none.
            If txtin4.Text <> "" Then
                txtin4.ScrollBars = ScrollBars.Both
            Else
                txtin4.ScrollBars = ScrollBars.None
            End If

            If txtex14.Text <> "" Then
                txtex14.ScrollBars = ScrollBars.Both
            Else
                txtex14.ScrollBars = ScrollBars.None
            End If
            If txtex24.Text <> "" Then
                txtex24.ScrollBars = ScrollBars.Both
            Else
                txtex24.ScrollBars = ScrollBars.None
            End If

            ' StartAry holds character offsets into txtDesc4, counted from 0, so txtDesc4 must be
            ' empty on entry or every styled range will be shifted.
            For i = 0 To UBound(Desc)

                ' Slot 0 of each 17-slot block is the row header and gets style "1".
                If i Mod 17 = 0 Then
                    If Desc(i) <> "" Then
                        StartAry(i) = DescStart
                        StyleAry(i) = "1"
                        ' Appending to Text and advancing DescStart by the same length keeps
                        ' StartAry aligned with the actual text. If either step changes alone,
                        ' every later range shifts.
                        txtDesc4.Text = txtDesc4.Text & Desc(i) & sReturn
                        ' LenAry leaves out sReturn, so the line breaks stay unstyled.
                        LenAry(i) = Desc(i).Length         ' count Desc 
                        DescStart = DescStart + Desc(i).Length + QTYShift
                    End If

                Else
                    If Desc(i) <> "" Then
                        ' A leading "|" is replaced by two spaces and styled italic blue (style
                        ' "2"). Other entries get two spaces and regular black.
                        If Strings.Left(Desc(i), 1) = "|" Then
                            uDesc = DescShift2 & Strings.Right(Desc(i), Desc(i).Length - 1) 'if Desc = | , add space for uDesc
                            StartAry(i) = DescStart
                            StyleAry(i) = "2"
                            txtDesc4.Text = txtDesc4.Text & uDesc & sReturn
                            LenAry(i) = uDesc.Length 'count uDesc
                            DescStart = DescStart + uDesc.Length + QTYShift
                        Else
                            uDesc = DescShift1 & Desc(i) 'add 2 space for Desc
                            StartAry(i) = DescStart
                            StyleAry(i) = "3"
                            txtDesc4.Text = txtDesc4.Text & uDesc & sReturn
                            LenAry(i) = uDesc.Length   ' count Desc
                            DescStart = DescStart + uDesc.Length + QTYShift
                        End If
                    End If
                End If

            Next

            ' Ranges never overlap, because each one covers exactly one written line. StartAry and
            ' LenAry hold strings and are converted to Integer when passed to Select.
            For i = UBound(StyleAry) To 0 Step -1
                ' Empty slots leave StyleAry as Nothing and match no case, so they get no styling.
                Select Case StyleAry(i)
                    Case "1"       'Header
                        txtDesc4.Select(StartAry(i), LenAry(i))
                        txtDesc4.SelectionFont = New Font("Consolas", 14, FontStyle.Bold)
                        txtDesc4.SelectionColor = System.Drawing.Color.Black

                    Case "2"    '|
                        txtDesc4.Select(StartAry(i), LenAry(i))
                        txtDesc4.SelectionFont = New Font("Consolas", 12, FontStyle.Italic)
                        txtDesc4.SelectionColor = System.Drawing.Color.Blue

                    Case "3"      'Regular
                        txtDesc4.Select(StartAry(i), LenAry(i))
                        txtDesc4.SelectionFont = New Font("Consolas", 12, FontStyle.Regular)
                        txtDesc4.SelectionColor = System.Drawing.Color.Black

                End Select

            Next
            ' This clears the selection so the last styled range is not left highlighted.
            txtDesc4.DeselectAll()
        End If
    End Sub
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        ' Browse mode builds roots 1, 2, 4, 5, 8 and A to Z (character codes 65 to 90). Each root
        ' gets an empty child so it shows an expand glyph and BeforeExpand fires. BeforeExpand
        ' later clears that child.
        If RadioButton7.Checked = True Then
            TreeViewinit(trvIndex4)
            trvIndex4.Nodes.Add("1", "1").Nodes.Add("", "")
            trvIndex4.Nodes.Add("2", "2").Nodes.Add("", "")
            trvIndex4.Nodes.Add("4", "4").Nodes.Add("", "")
            trvIndex4.Nodes.Add("5", "5").Nodes.Add("", "")
            trvIndex4.Nodes.Add("8", "8").Nodes.Add("", "")
            For i = 65 To 90
                trvIndex4.Nodes.Add(Chr(i), Chr(i)).Nodes.Add("", "")
            Next

            ' The two query boxes trade places: browse mode shows txtQuery4Auto, and the else
            ' branch brings back txtQuery4.
            txtQuery4Auto.Visible = True
            txtQuery4Auto.Text = ""
            txtQuery4Auto.Focus()

            txtQuery4.Visible = False

        Else
            txtQuery4Auto.Visible = False
            txtQuery4.Visible = True
        End If
    End Sub
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged

        ' Keyword mode only resets the tree and the query box. The box visibility is switched by
        ' the RadioButton7 handler when that button becomes unchecked.
        If RadioButton8.Checked = True Then
            TreeViewinit(trvIndex4)
            txtQuery4.Text = ""
            txtQuery4.Focus()

        End If


    End Sub
    Private Sub btnKeyword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyword.Click

        dgvKeyword.DataSource = Nothing
        dgvKeyword.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' Input made only of spaces is rejected before any query is built.
        If Replace(txtKeyword.Text, " ", "") = "" Then
            MsgBox("請輸入要查詢的關鍵字")
            txtKeyword.SelectAll()
            txtKeyword.Focus()
            Exit Sub
        End If

        ' "1=1" lets every accepted word append its own " and ..." clause. For example, "heart
        ' failure" becomes "... where 1=1 and engdesc like '%heart%' and engdesc like '%failure%'
        ' and Flag=true Order By Code".
        Dim sql_Str As String = "select code,engdesc from ICD10_desc where 1=1"
        Dim sWord() As String = txtKeyword.Text.Trim.Split(New Char() {" "c})
        For iCnt = 0 To sWord.Length - 1
            If iCnt = 0 Then
                ' Empty words, which come from consecutive spaces, and "*" add no condition. "*"
                ' alone therefore lists every row with Flag true. Replace gives Nothing for an
                ' empty word, so its result is compared as it is, not through ToString.
                If Replace(sWord(iCnt), " ", "") <> "" And Replace(sWord(iCnt), " ", "") <> "*" Then
                    sql_Str &= " and engdesc like '%" & Replace(sWord(iCnt), "'", "''") & "%'"
                End If
            Else
                If Replace(sWord(iCnt), " ", "") <> "" And Replace(sWord(iCnt), " ", "") <> "*" Then
                    sql_Str &= " and engdesc like '%" & Replace(sWord(iCnt), "'", "''") & "%'"
                End If
            End If
        Next

        sql_Str &= " and Flag=true"
        sql_Str &= " Order By Code"

        ' The search uses its own OleDbConnection built from cntxt. Fill opens the closed
        ' connection itself and closes it again when done.
        Dim cnn1 As New OleDbConnection(cntxt)
        Dim da1 As New OleDbDataAdapter(sql_Str, cnn1)
        Dim ds1 As New DataSet

        da1.Fill(ds1)

        If ds1.Tables(0).Rows.Count > 0 Then

            ' The grid binds to the table's DefaultView. Columns 0 and 1 are code and engdesc, in
            ' the order given in the select list.
            dgvKeyword.DataSource = ds1.Tables(0).DefaultView

            dgvKeyword.Columns(0).HeaderText = "CM碼"
            dgvKeyword.Columns(1).HeaderText = "英文說明"
            ' Mono 6.8 does not apply AllCells sizing when DataSource is set, so the columns are sized here.
            dgvKeyword.AutoResizeColumns()

        Else
            MsgBox("找不到要查詢的資料")
            txtKeyword.SelectAll()
            txtKeyword.Focus()

        End If

        da1.Dispose()
        ds1.Dispose()
        cnn1.Close()
        cnn1.Dispose()

    End Sub
    Private Sub txtQuery1Auto_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuery1Auto.KeyUp
        ' Enter runs the browse-mode query when the tab's first radio button is checked, and the
        ' keyword query otherwise. The same pattern repeats for each of the four query boxes.
        If e.KeyCode = Keys.Enter Then
            If RadioButton1.Checked = True Then
                autoQuery1()
            Else
                keyQuery1()
            End If
        End If
    End Sub
    Private Sub txtQuery2Auto_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuery2Auto.KeyUp
        If e.KeyCode = Keys.Enter Then
            If RadioButton3.Checked = True Then
                autoQuery2()
            Else
                keyQuery2()
            End If
        End If
    End Sub
    Private Sub txtQuery3Auto_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuery3Auto.KeyUp
        If e.KeyCode = Keys.Enter Then
            If RadioButton5.Checked = True Then
                autoQuery3()
            Else
                keyQuery3()
            End If
        End If
    End Sub
    Private Sub txtQuery4Auto_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQuery4Auto.KeyUp
        If e.KeyCode = Keys.Enter Then
            If RadioButton7.Checked = True Then
                autoQuery4()
            Else
                keyQuery4()
            End If
        End If
    End Sub
    Private Sub btnKeyword2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeyword2.Click

        ' Input made only of spaces is rejected before the earlier radio buttons are removed or
        ' any control is disabled.
        If Replace(txtKeyword2.Text, " ", "") = "" Then
            MsgBox("請輸入要查詢的關鍵字")
            txtKeyword2.SelectAll()
            txtKeyword2.Focus()
            Exit Sub
        End If
        RemoveRdo(RdoArray)
        ' Controls are disabled and the wait image is shown before the synchronous query. DoEvents
        ' lets the form repaint first, and the controls are enabled again after ShowthreeCode
        ' returns.
        btnKeyword2.Enabled = False
        txtKeyword2.Enabled = False
        Label22.Visible = True
        ShowWaitGif(PictureBox6, True)
        Application.DoEvents()
        ShowthreeCode(txtKeyword2.Text.Trim)

        btnKeyword2.Enabled = True
        txtKeyword2.Enabled = True
        Label22.Visible = False
        ShowWaitGif(PictureBox6, False)
    End Sub
    ''' <summary>
    ''' Lists every flagged code whose first three characters equal the input exactly, so "A01"
    ''' matches A010, A0101 and so on. "*" lists every row with Flag true.
    ''' </summary>
    Private Sub ShowthreeCode(ByVal txtcode As String)

        Dim Sql_Str As String

        dgvKeyword2.DataSource = Nothing
        dgvKeyword2.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' A trimmed empty string is refused here as well, with the same message and focus as the
        ' caller.
        If txtcode = "" Then
            MsgBox("請輸入要查詢的關鍵字")
            txtKeyword2.SelectAll()
            txtKeyword2.Focus()
            Exit Sub
        End If

        Application.DoEvents()
        If txtcode = "*" Then
            Sql_Str = "select code,engdesc from ICD10_desc where Flag=true order by code asc"
        Else
            Sql_Str = "select code,engdesc from ICD10_desc where"
            Sql_Str &= " left(code,3)='" & Replace(txtcode, "'", "''") & "'"
            Sql_Str &= " and Flag=true order by code asc"
        End If
        Dim dt As DataTable = CM.GetData(Sql_Str)
        Application.DoEvents()
        If dt.Rows.Count > 0 Then
            dgvKeyword2.DataSource = dt
            dgvKeyword2.Columns(0).HeaderText = "CM碼"
            Application.DoEvents()
            dgvKeyword2.Columns(1).HeaderText = "英文說明"
            ' Mono 6.8 does not apply AllCells sizing when DataSource is set, so the columns are sized here.
            dgvKeyword2.AutoResizeColumns()
            Application.DoEvents()
            ' Radio buttons are built only for a real prefix search. The test reads txtKeyword2
            ' directly, not the txtcode argument.
            If txtKeyword2.Text.Trim <> "*" Then
                Dim ct As DataTable = CM.SelectDistinct(5, dt, New String() {"code"})
                If ct.Rows.Count > 0 Then
                    ' RdoArray is resized to the distinct code count and refilled, then handed to
                    ' CreateRdo. RemoveRdo in the caller receives this same array on the next
                    ' search.
                    ReDim RdoArray(ct.Rows.Count - 1)
                    For i As Integer = 0 To ct.Rows.Count - 1
                        RdoArray(i) = ct.Rows(i)("Code").ToString
                    Next
                    CreateRdo(RdoArray)
                End If
            End If
        Else
            ' The not-found branch restores the controls itself before the modal message, so the
            ' form is not left disabled behind it. The caller then restores them again after the
            ' return.
            btnKeyword2.Enabled = True
            txtKeyword2.Enabled = True
            Label22.Visible = False
            ShowWaitGif(PictureBox6, False)
            MsgBox("找不到要查詢的資料")
            txtKeyword2.SelectAll()
            txtKeyword2.Focus()
            Exit Sub
        End If
    End Sub
    Private Function CollapseSpaces(ByVal strText As String) As String

        ' Each pass halves runs of spaces, and the loop repeats until no double space is left. For
        ' example, four spaces become two and then one, so "a    b" ends as "a b".
        While (strText.IndexOf(Space(2))) >= 0
            strText = strText.Replace(Space(2), Space(1))
        End While
        Return strText

    End Function
    Private Sub txtKeyword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyword.KeyPress
        If e.KeyChar = vbCr Then
            ' Enter triggers the same search as the button. The handler never reads sender or e,
            ' so passing Nothing is harmless.
            btnKeyword_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub txtKeyword2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyword2.KeyPress
        If e.KeyChar = vbCr Then
            btnKeyword2_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub tabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControl1.SelectedIndexChanged

        ' Tab 6 resets its batch view controls and leaves tabIdx alone. Every other tab records
        ' its index, so tabIdx keeps the last tab that was not 6.
        Select Case tabControl1.SelectedIndex
            Case 6
                ClearBatchView()

                ComboBox1.Visible = False
                ComboBox2.Visible = False
                Label24.Visible = False
                Label26.Visible = False
                ComboBox3.Visible = False
                Label25.Visible = False
                ComboBox3.Text = "請選擇"
                Button2.Visible = False
                Rab9.Checked = False
                Rab10.Checked = False
                ToolStripStatusLabel1.Text = ""

            Case Else
                tabIdx = tabControl1.SelectedIndex

        End Select

    End Sub
    Private Sub dgvKeyword2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKeyword2.CellClick

        Dim iRowIdx, iColIdx As Integer
        iRowIdx = e.RowIndex
        iColIdx = e.ColumnIndex

        ' Only data rows respond, because the header row has index -1, and only clicks in column
        ' 0, the code column.
        If iRowIdx > -1 And iColIdx = 0 Then

            ' The code is read from the first selected cell, not from e's row and column. An empty
            ' result from FixCode opens nothing.
            Dim Icode As String = FixCode(dgvKeyword2.SelectedCells.Item(0).Value.ToString)
            If Icode <> "" Then
                Dim sForm As New frmContent
                sForm.icdCode = Icode
                ' frmContent opens modally with icdCode set, so execution waits here until the
                ' form closes, and then it is disposed.
                sForm.ShowDialog()
                sForm.Dispose()
                sForm.Close()
            End If

        End If
    End Sub


End Class
