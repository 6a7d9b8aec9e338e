' Runs the index lookups on this form and the code description panel, using ICD10 tables through
' CM.GetData. trvIndex2 searches the neoplasm index in one of two modes: auto mode uses letter
' nodes that BeforeExpand fills from the database when expanded, and keyword mode rebuilds the
' tree from a LIKE query. trvIndex3 is searched by keywords in a memo column. The shared AutoFlag2
' flag marks selections and expansions made by autoQuery2, so AfterSelect sends them to
' AfterSelect22 and BeforeExpand skips its reload; BeforeExpand then clears the flag. Selecting a
' cell in dgvCM2 queries the code and its parent codes, and ChkData_d writes the formatted result.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Partial Public Class frm_CM
    Inherits System.Windows.Forms.Form

#Region "Query1 Function"

    ''' <summary>
    ''' Re-sorts trv with a new SorterClass; it is called after all nodes have been added, so the
    ''' whole tree is ordered in one pass.
    ''' </summary>
    Private Sub TreeViewSort(ByVal trv As TreeView)

        trv.Sorted = True
        ' Clearing the sorter first makes the next line a real property change. Assigning a sorter
        ' makes the TreeView sort its nodes with it.
        trv.TreeViewNodeSorter = Nothing
        trv.TreeViewNodeSorter = New SorterClass
        trv.Refresh()

    End Sub

    ''' <summary>
    ''' Switches trvIndex1 to letter browsing: the tree is reset, one node is added for each letter,
    ''' and the auto-complete box replaces the plain query box.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        If RadioButton1.Checked Then
            TreeViewinit(trvIndex1)
            For ii As Integer = Asc("A") To Asc("Z")
                ' The empty child is a placeholder, so each letter node shows an expand glyph
                ' before its real children are loaded.
                trvIndex1.Nodes.Add(Chr(ii), Chr(ii)).Nodes.Add("", "")
            Next
            txtQuery1Auto.Visible = True
            txtQuery1Auto.Text = ""
            txtQuery1Auto.Focus()
            txtQuery1.Visible = False
        Else
            txtQuery1Auto.Visible = False
            txtQuery1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Keyword mode for trvIndex1: only the tree and the query text are reset, because
    ''' RadioButton1's handler already swaps the two text boxes when it is unchecked.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

        If RadioButton2.Checked Then
            TreeViewinit(trvIndex1)
            txtQuery1.Text = ""
            txtQuery1.Focus()
        End If

    End Sub

    Private Sub txtQuery2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuery2.KeyPress

        ' Enter runs the same search as the button. The click handler does not read
        ' sender or e, so Nothing is safe to pass.
        If e.KeyChar = vbCr Then
            btnQuery2_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub txtQuery2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtQuery2.MouseDoubleClick
        txtQuery2.SelectAll()
    End Sub

    ''' <summary>
    ''' In auto mode, blank input does nothing. In keyword mode, empty input shows a prompt and
    ''' returns focus, and only non-empty text reaches keyQuery2.
    ''' </summary>
    Private Sub btnQuery2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnQuery2.Click

        If RadioButton3.Checked Then
            If txtQuery2Auto.Text.Trim <> "" Then
                autoQuery2()
            End If
        Else
            If txtQuery2.Text = "" Then
                MsgBox("請輸入要尋找的資料!")
                txtQuery2.Focus()
                Exit Sub
            Else
                keyQuery2()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Moves the selection in trvIndex2 to the typed entry instead of filtering the tree. One
    ''' character selects and expands that letter's node. Longer text selects a child node under the
    ''' letter found from the database.
    ''' </summary>
    Private Sub autoQuery2()
        ' Set before any selection so AfterSelect uses AfterSelect22 and the Expand call below
        ' does not trigger BeforeExpand's reload. Each failure branch clears it again.
        AutoFlag2 = True
        trvIndex2.CollapseAll()
        Dim sIndex As Integer
        Dim I As Integer
        Dim dt As DataTable
        Dim sSql As String

        Select Case txtQuery2Auto.Text.Length
            Case 0

                txtQuery2Auto.Focus()

            Case 1

                ' TreeNodeCollection.IndexOfKey compares keys without regard to case, so typing
                ' "c" finds the node keyed "C".
                sIndex = trvIndex2.Nodes.IndexOfKey(txtQuery2Auto.Text.Substring(0, 1))
                If sIndex = -1 Then
                    MsgBox("搜尋不到所輸入資料!")
                    AutoFlag2 = False
                    GoTo atRe
                End If
                trvIndex2.SelectedNode = trvIndex2.Nodes(sIndex)
                trvIndex2.SelectedNode.Expand()

atRe:
                trvIndex2.Focus()

            Case Else

                ' The first matching name in SortID order supplies the Parentid used as the key of
                ' the top-level node. For example, "bre" picks the Parentid of the first name that
                ' starts with "bre".
                sSql = "select Parentid from ICD10_neo_index where name like '" & Replace(txtQuery2Auto.Text.Trim, "'", "''") & "%' order by SortID"
                dt = CM.GetData(sSql)

                If dt.Rows.Count > 0 Then
                    sIndex = trvIndex2.Nodes.IndexOfKey(dt.Rows(0).Item(0))
                Else
                    ' With no database match, the first typed character is used as the letter key
                    ' instead.
                    sIndex = trvIndex2.Nodes.IndexOfKey(txtQuery2Auto.Text.Substring(0, 1))
                End If

                If sIndex = -1 Then
                    MsgBox("搜尋不到所輸入資料!")
                    AutoFlag2 = False
                    GoTo btnQueryClick_Re
                End If

                trvIndex2.SelectedNode = trvIndex2.Nodes(sIndex)
                ' The typed text must equal a child key exactly. Only children that BeforeExpand
                ' has already loaded can match, because an unexpanded letter node holds just its
                ' empty placeholder.
                I = trvIndex2.Nodes(sIndex).Nodes.IndexOfKey(txtQuery2Auto.Text)
                If I = -1 Then
                    MsgBox("搜尋不到所輸入資料!")
                    AutoFlag2 = False
                    GoTo btnQueryClick_Re

                End If

                trvIndex2.SelectedNode = trvIndex2.Nodes(sIndex).Nodes(I)
                trvIndex2.SelectedNode.Expand()

btnQueryClick_Re:
                trvIndex2.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds trvIndex2 from scratch: each space-separated word must appear somewhere in the
    ''' name. Results are grouped under a root node for the name's first character.
    ''' </summary>
    Private Sub keyQuery2()
        trvIndex2.Nodes.Clear()
        Dim dt As DataTable
        Dim words() As String
        Dim sSql As String = ""
        Dim sWord As String = CollapseSpaces(CollapseSpaces(txtQuery2.Text.Trim))
        Dim I, K, J As Integer
        words = sWord.Split(" ")
        ' For example, "breast left" becomes "( [name] like '%breast%' and  [name] like '%left%')
        ' ". A single word takes the early exit and closes the parenthesis itself.
        For I = 0 To UBound(words)
            If UBound(words) = 0 Then
                sSql = "( [name] like '%" & Replace(words(I), "'", "''").Trim() & "%') "
                Exit For
            End If
            If I = 0 Then
                sSql = "( [name] like '%" & Replace(words(I), "'", "''").Trim() & "%' and "
            ElseIf I <> UBound(words) Then
                sSql = sSql & " [name] like '%" & Replace(words(I), "'", "''").Trim() & "%' and "
            Else
                sSql = sSql & " [name] like '%" & Replace(words(I), "'", "''").Trim() & "%') "
            End If
        Next

        sSql = "select left(name,1),name  from ICD10_neo_index where " & sSql & " order by left(name,1), name"

        dt = CM.GetData(sSql)

        If dt.Rows.Count <> 0 Then


            Dim r_with() As DataRow
            ' Rows named "with" are added before all others, so they become the first child under
            ' their root.
            r_with = dt.Select("name='with'")

            If r_with.Length > 0 Then

                For K = 0 To r_with.Length - 1
                    AddNodes2(r_with(K).Item(0).ToString, r_with(K).Item(1).ToString)
                Next

            End If

            Dim r() As DataRow
            ' The remaining rows are added in name order, which fixes their order in the tree
            ' because Sorted is not set here.
            r = dt.Select("name<>'with'", "name")


            If r.Length > 0 Then

                For J = 0 To r.Length - 1
                    AddNodes2(r(J).Item(0).ToString, r(J).Item(1).ToString)
                Next

            End If

        Else
            MsgBox("搜尋不到所輸入資料!")
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Adds the name under its first-character root node and creates the root if needed. A name
    ''' already under that root is skipped, so duplicate rows add nothing.
    ''' </summary>
    Private Sub AddNodes2(ByVal root_id As String, ByVal now_id As String)

        Dim i As Integer

        i = trvIndex2.Nodes.IndexOfKey(root_id)
        If i = -1 Then
            ' The root is stored with an upper-case key. Later lookups pass root_id unchanged and
            ' still find it, because key lookups ignore case.
            trvIndex2.Nodes.Add(root_id.ToUpper, root_id.ToUpper)
        End If

        i = trvIndex2.Nodes(root_id).Nodes.IndexOfKey(now_id)
        If i = -1 Then
            trvIndex2.Nodes(root_id).Nodes.Add(now_id, now_id)
        End If

    End Sub

    ''' <summary>
    ''' AutoFlag2 decides which handler runs: AfterSelect22 for selections made by autoQuery2, and
    ''' AfterSelect21 for selections made by the user.
    ''' </summary>
    Private Sub trvIndex2_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvIndex2.AfterSelect

        If Not AutoFlag2 Then
            AfterSelect21()
        Else
            AfterSelect22()
        End If


    End Sub

    ''' <summary>
    ''' Loads a letter node's children when it is expanded, but only in auto mode and only when the
    ''' expansion was not started by autoQuery2.
    ''' </summary>
    Private Sub trvIndex2_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvIndex2.BeforeExpand

        ' Turning sorting off keeps the added children in SortID order from the query.
        trvIndex2.Sorted = False
        If RadioButton3.Checked And Not AutoFlag2 Then
            cleartxt2()
            Dim dt As New DataTable
            If e.Node.Level = 0 Then

                ' Removing the placeholder and reloading on every expand means the children always
                ' mirror the table, and nodes are never duplicated.
                e.Node.Nodes.Clear()

                Dim sSql As String
                sSql = "select name  from ICD10_neo_index where Parentid like '" & Replace(e.Node.Text, "'", "''") & "%' order by SortID"
                dt = CM.GetData(sSql)
                If dt.Rows.Count > 0 Then

                    For II As Int32 = 0 To dt.Rows.Count - 1

                        e.Node.Nodes.Add(dt.Rows(II).Item(0).ToString, dt.Rows(II).Item(0).ToString)

                    Next

                End If

            End If
        End If
        ' Reset on every expansion, so a flag set by autoQuery2 covers only the first expansion
        ' that follows it.
        AutoFlag2 = False

    End Sub

    Private Sub dgvCM2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCM2.SelectionChanged

        ' Runs first because ChkData_d appends to the includes and excludes boxes instead of
        ' replacing their text.
        cleartxt2()
        If Not dgvCM2First Then
            ' Runs only after the initial load flag is off. A lookup happens on the first
            ' selection, and after that only when the current cell is past the first column.
            If dgvCM2.SelectedCells.Count > 0 AndAlso (dgvCM2FirstSelect Or dgvCM2.CurrentCell.ColumnIndex > 0) Then
                dgvCM2FirstSelect = False
                Dim I As Integer
                Dim sSql As String
                ' FixCode removes dashes and spaces, so a value such as "C50.9-" is looked up as
                ' "C50.9".
                Dim sCode As String = FixCode(dgvCM2.SelectedCells(0).Value.ToString())

                If sCode = "" Then Exit Sub
                sSql = " code ='" & Replace(sCode, "'", "''") & "'"
                For I = 1 To sCode.Length - 3
                    sSql = sSql & " or (code ='" & Replace(VB.Mid(sCode, 1, sCode.Length - I), "'", "''") & "' and flag= false)"
                Next
                sSql = "select engdesc,chtdesc,Includes,Excludes1,Excludes2,Flag, " _
                    & " other1,other2,other3,other4,other5,other6,other7,other8,other9, " _
                    & " other10,other11,other12,other13,other14,other15,other16,CC_MCC,Code " _
                    & " from ICD10_desc " _
                    & " where " & sSql & " " _
                    & " order by Code Desc"
                ChkData_d(sCode, sSql)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills the description panel from the rows of Sql. It sets txtCode2, the incomplete-code
    ''' label, the CC/MCC label and the includes and excludes boxes, then writes each row as a
    ''' header and detail lines in txtDesc2 with fonts by line type.
    ''' </summary>
    Sub ChkData_d(ByVal icode As String, ByVal Sql As String)

        txtCode2.Text = icode
        Dim NewLineChar As String = vbCrLf & vbCrLf
        Dim NextStart As Integer = 0
        ' vbCrLf & vbCrLf is 4 characters, and Mono's RichTextBox keeps each vbCrLf as two characters,
        ' so each paragraph break takes up 4 positions in the control's text.
        Dim DecInd As Integer = NewLineChar.Length

        Dim dt As DataTable
        dt = CM.GetData(Sql)
        Dim dtCount As Integer = dt.Rows.Count
        If dtCount > 0 Then
            Dim tI As Integer = -1
            Dim tEng(17 * dtCount - 1) As String
            Dim tPo(17 * dtCount - 1) As String
            Dim tFT(17 * dtCount - 1) As String
            Dim tLen(17 * dtCount - 1) As String
            Dim I As Integer
            Dim Inputdata As Boolean
            Dim ii As Integer
            For I = 0 To dtCount - 1
                Inputdata = False
                tI = tI + 1
                tEng(tI * 17 + 0) = dt.Rows(I).Item("engdesc").ToString.Trim
                If tEng(tI * 17 + 0) <> "" Then
                    Inputdata = True
                End If

                If dt.Rows(I).Item("other1").ToString.Trim <> "" Then
                    tEng(tI * 17 + 1) = dt.Rows(I).Item("other1").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other2").ToString.Trim <> "" Then
                    tEng(tI * 17 + 2) = dt.Rows(I).Item("other2").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other3").ToString.Trim <> "" Then
                    tEng(tI * 17 + 3) = dt.Rows(I).Item("other3").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other4").ToString.Trim <> "" Then
                    tEng(tI * 17 + 4) = dt.Rows(I).Item("other4").ToString.Trim
                    Inputdata = True
                End If

                If dt.Rows(I).Item("other5").ToString.Trim <> "" Then
                    tEng(tI * 17 + 5) = dt.Rows(I).Item("other5").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other6").ToString.Trim <> "" Then
                    tEng(tI * 17 + 6) = dt.Rows(I).Item("other6").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other7").ToString.Trim <> "" Then
                    tEng(tI * 17 + 7) = dt.Rows(I).Item("other7").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other8").ToString.Trim <> "" Then
                    tEng(tI * 17 + 8) = dt.Rows(I).Item("other8").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other9").ToString.Trim <> "" Then
                    tEng(tI * 17 + 9) = dt.Rows(I).Item("other9").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other10").ToString.Trim <> "" Then
                    tEng(tI * 17 + 10) = dt.Rows(I).Item("other10").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other11").ToString.Trim <> "" Then
                    tEng(tI * 17 + 11) = dt.Rows(I).Item("other11").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other12").ToString.Trim <> "" Then
                    tEng(tI * 17 + 12) = dt.Rows(I).Item("other12").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other13").ToString.Trim <> "" Then
                    tEng(tI * 17 + 13) = dt.Rows(I).Item("other13").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other14").ToString.Trim <> "" Then
                    tEng(tI * 17 + 14) = dt.Rows(I).Item("other14").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other14").ToString.Trim <> "" Then
                    tEng(tI * 17 + 14) = dt.Rows(I).Item("other14").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other15").ToString.Trim <> "" Then
                    tEng(tI * 17 + 15) = dt.Rows(I).Item("other15").ToString.Trim
                    Inputdata = True
                End If
                If dt.Rows(I).Item("other16").ToString.Trim <> "" Then
                    tEng(tI * 17 + 16) = dt.Rows(I).Item("other16").ToString.Trim
                    Inputdata = True
                End If
                ' When any text was found, the header gets a "code : " prefix. When none was
                ' found, slot 0 stays empty and the row writes nothing to txtDesc2.
                If Inputdata Then
                    tEng(tI * 17) = dt.Rows(I).Item("code").ToString.Trim & " : " & tEng(tI * 17)

                    ' A four-character code ending in "." (for example "C50.") is always marked
                    ' incomplete, and ShowCode lists the complete codes that extend it.
                    If icode.Length = 4 AndAlso icode.Substring(3, 1) = "." Then
                        If dt.Rows.Count > 0 Then
                            labCodeFlag2.Text = "＊＊不完整代碼"
                            ShowCode(lblCodeFlag2, cboCodeFlag2, txtCode2)
                            labCodeFlag2.Visible = True
                        Else
                            labCodeFlag2.Text = ""
                        End If
                    Else
                        ' Otherwise only the row for the selected code counts: a Flag of "False"
                        ' marks it incomplete.
                        If dt.Rows(I).Item("Code").ToString.Trim = icode Then
                            If dt.Rows(I).Item("Flag").ToString.Trim = "False" Then
                                labCodeFlag2.Text = "＊＊不完整代碼"
                                ShowCode(lblCodeFlag2, cboCodeFlag2, txtCode2)
                                labCodeFlag2.Visible = True
                            Else
                                labCodeFlag2.Text = ""
                            End If
                        End If
                    End If
                    ' The CC/MCC label follows only the row whose code matches txtCode2. CC shows
                    ' in black, MCC in blue, and any other value hides the label.
                    If txtCode2.Text = dt.Rows(I).Item("code").ToString.Trim Then
                        Label29.Text = dt.Rows(I).Item("CC_MCC").ToString()
                        If dt.Rows(I).Item("CC_MCC").ToString().Trim() = "CC" Then
                            Label29.Visible = True
                            Label29.ForeColor = Color.Black
                        ElseIf dt.Rows(I).Item("CC_MCC").ToString().Trim() = "MCC" Then
                            Label29.Visible = True
                            Label29.ForeColor = Color.Blue
                        Else
                            Label29.Visible = False
                        End If
                    End If
                End If

                ' Each non-empty includes or excludes entry is appended with its code prefix, so
                ' rows for parent codes add lines to the same boxes.
                If dt.Rows(I).Item("Includes").ToString.Trim <> "" Then
                    txtin2.Text = txtin2.Text & dt.Rows(I).Item("code").ToString.Trim & " : " & dt.Rows(I).Item("Includes").ToString.Trim & vbCrLf
                End If
                If dt.Rows(I).Item("Excludes1").ToString.Trim <> "" Then
                    txtex12.Text = txtex12.Text & dt.Rows(I).Item("code").ToString.Trim & " : " & dt.Rows(I).Item("Excludes1").ToString.Trim & vbCrLf
                End If
                If dt.Rows(I).Item("Excludes2").ToString.Trim <> "" Then
                    txtex22.Text = txtex22.Text & dt.Rows(I).Item("code").ToString.Trim & " : " & dt.Rows(I).Item("Excludes2").ToString.Trim & vbCrLf
                End If
            Next

            '顯示內容有 Includes 才啟用 scrollbar 
            If txtin2.Text <> "" Then
                txtin2.ScrollBars = ScrollBars.Both
            Else
                txtin2.ScrollBars = ScrollBars.None
            End If
            '顯示內容有 Excludes1 才啟用 sscrollbar 
            If txtex12.Text <> "" Then
                txtex12.ScrollBars = ScrollBars.Both
            Else
                txtex12.ScrollBars = ScrollBars.None
            End If
            '顯示內容有 Excludes2 才啟用 scrollbar 
            If txtex22.Text <> "" Then
                txtex22.ScrollBars = ScrollBars.Both
            Else
                txtex22.ScrollBars = ScrollBars.None
            End If

            ' NextStart is the running character offset where the next paragraph starts.
            ' Offsets begin at 0, so txtDesc2 must be empty on entry. For example, a 21-character
            ' header at 0 moves the next start to 25.
            For ii = 0 To UBound(tEng)

                ' Slot index modulo 17 separates header slots from detail slots. Empty slots are
                ' skipped and do not move NextStart.
                If ii Mod 17 = 0 Then   '顯示標題 Header

                    If tEng(ii) <> "" Then
                        tPo(ii) = NextStart
                        tFT(ii) = "1"
                        txtDesc2.Text = txtDesc2.Text & tEng(ii) & NewLineChar
                        tLen(ii) = tEng(ii).Length
                        NextStart = NextStart + tEng(ii).Length + DecInd
                    End If
                Else                        '顯示內容 Detail

                    If tEng(ii) <> "" Then

                        ' A detail that starts with "|" has that character replaced by two spaces
                        ' and is styled as italic blue. Other details are indented by two spaces
                        ' and styled as regular text.
                        If VB.Left(tEng(ii), 1) = "|" Then
                            Dim temp As String = "  " & VB.Right(tEng(ii), tEng(ii).Length - 1)
                            tPo(ii) = NextStart
                            tFT(ii) = "2"
                            txtDesc2.Text = txtDesc2.Text & temp & NewLineChar
                            tLen(ii) = temp.Length
                            NextStart = NextStart + temp.Length + DecInd

                        Else
                            Dim temp As String = "  " & tEng(ii)
                            tPo(ii) = NextStart
                            tFT(ii) = "3"
                            txtDesc2.Text = txtDesc2.Text & temp & NewLineChar
                            tLen(ii) = temp.Length
                            NextStart = NextStart + temp.Length + DecInd
                        End If
                    End If
                End If

            Next
            Dim tj As Integer
            ' Applies the styles recorded above: tPo and tLen give each paragraph's range, and tFT
            ' chooses the font and color. Slots with no text have no tFT value and are skipped.
            For tj = UBound(tFT) To 0 Step -1
                Dim sFT As String = tFT(tj)
                Select Case sFT
                    Case "1"
                        txtDesc2.Select(tPo(tj), tLen(tj))
                        txtDesc2.SelectionFont = New Font("Consolas", 14, FontStyle.Bold)
                        txtDesc2.SelectionColor = Color.Black
                    Case "2"
                        txtDesc2.Select(tPo(tj), tLen(tj))
                        txtDesc2.SelectionFont = New Font("Consolas", 12, FontStyle.Italic)
                        txtDesc2.SelectionColor = Color.Blue
                    Case "3"
                        txtDesc2.Select(tPo(tj), tLen(tj))
                        txtDesc2.SelectionFont = New Font("Consolas", 12, FontStyle.Regular)
                        txtDesc2.SelectionColor = Color.Black
                End Select
            Next
            ' Clears the last formatting selection so no highlighted range is left behind.
            txtDesc2.DeselectAll()

        End If

    End Sub

    ''' <summary>
    ''' Fills cbo with codes whose flag is true and that extend the code typed in txtCode. The text
    ''' is split on "AND", so several prefixes can be matched together.
    ''' </summary>
    Private Sub ShowCode(ByVal lbl As Label, ByVal cbo As ComboBox, ByVal txtCode As TextBox)
        ' For example, "C50." gives one part and looks for codes greater than "C50." that start
        ' with "C50.". "C50. AND D05." joins two such tests with "or" inside one pair of
        ' parentheses.
        Dim Code() As String = Split(txtCode.Text.ToUpper.Trim, "AND")
        Dim icount As Integer = UBound(Code, 1)
        Dim tempT As String
        Dim dt As DataTable
        Dim tL As Integer
        Dim I As Integer
        Dim sSql As String = "select code,flag from ICD10_desc where "
        If icount > 0 Then
            For I = 0 To icount
                tL = Code(I).Trim.Length
                tempT = Replace(Code(I).ToUpper.Trim, "'", "''")
                If I = 0 Then
                    sSql = sSql & " ((code > '" & tempT.Trim & "' and  left(code," & tL.ToString & ") = '" & tempT.Trim & "') or "
                ElseIf I <> icount Then
                    sSql = sSql & " (code > '" & tempT.Trim & "' and  left(code," & tL.ToString & ") = '" & tempT.Trim & "') or "
                End If
                If I = icount Then
                    sSql = sSql & " (code > '" & tempT.Trim & "' and  left(code," & tL.ToString & ") = '" & tempT.Trim & "'))  "
                End If
            Next
            sSql = sSql & " and Flag = true order by Code"
        Else
            tL = Code(0).Trim.Length
            tempT = Replace(Code(0).ToUpper.Trim, "'", "''")
            sSql = sSql & " code > '" & tempT.Trim & "' and  left(code," & tL.ToString & ") = '" & tempT.Trim & "' and Flag = true order by Code"
        End If

        dt = CM.GetData(sSql)
        ' With no rows, the combo, the label and their enabled state are left as they were.
        If dt.Rows.Count > 0 Then
            cbo.Items.Clear()
            For I = 0 To dt.Rows.Count - 1
                cbo.Items.Add(dt.Rows(I).Item("Code").ToString)
            Next
            cbo.Enabled = True
            lbl.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Removes dashes and spaces from a grid value before it is used as a code.
    ''' </summary>
    Private Function FixCode(ByVal code As String) As String
        Return code.Replace("-", "").Replace(" ", "")
    End Function

    ''' <summary>
    ''' Switches trvIndex2 to letter browsing and swaps in the auto-complete box. BeforeExpand fills
    ''' each letter's children when it is expanded.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged

        If RadioButton3.Checked Then
            TreeViewinit(trvIndex2)
            For ii As Integer = Asc("A") To Asc("Z")
                ' The letter with character code 89 is left out of the tree.
                If Not (ii = 89) Then
                    trvIndex2.Nodes.Add(Chr(ii), Chr(ii)).Nodes.Add("", "")
                End If
            Next
            txtQuery2Auto.Visible = True
            txtQuery2Auto.Text = ""
            txtQuery2Auto.Focus()
            txtQuery2.Visible = False
        Else
            txtQuery2Auto.Visible = False
            txtQuery2.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Keyword mode for trvIndex2: the tree and query text are reset, and RadioButton3's handler
    ''' has already swapped the text boxes.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged

        If RadioButton4.Checked Then
            TreeViewinit(trvIndex2)
            txtQuery2.Text = ""
            txtQuery2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter runs the same handler as btnQuery3.
    ''' </summary>
    Private Sub txtQuery3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuery3.KeyPress

        If e.KeyChar = vbCr Then
            btnQuery3_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub txtQuery3_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtQuery3.MouseDoubleClick
        txtQuery3.SelectAll()
    End Sub

    ''' <summary>
    ''' Rebuilds trvIndex3 from ICD10_eidx rows whose memo contains every space-separated word. The
    ''' word-to-LIKE building matches keyQuery2.
    ''' </summary>
    Private Sub keyQuery3()

        trvIndex3.Nodes.Clear()
        Dim dt As DataTable
        Dim words() As String
        Dim sSql As String = ""
        Dim sWord As String = CollapseSpaces(CollapseSpaces(txtQuery3.Text.Trim))
        Dim I, II As Integer

        words = sWord.Split(" ")

        For I = 0 To UBound(words)

            If UBound(words) = 0 Then
                sSql = "( [memo] like '%" & Replace(words(I), "'", "''").Trim() & "%') "
                Exit For
            End If

            If I = 0 Then
                sSql = "( [memo] like '%" & Replace(words(I), "'", "''").Trim() & "%' and "
            ElseIf I <> UBound(words) Then
                sSql = sSql & " [memo] like '%" & Replace(words(I), "'", "''").Trim() & "%' and "
            Else
                sSql = sSql & " [memo] like '%" & Replace(words(I), "'", "''").Trim() & "%') "
            End If

        Next

        sSql = "select distinct left(name,1),serial,name,icdcode,parentid,[Level] from ICD10_eidx where " & sSql & " order by left(name,1), name"
        dt = CM.GetData(sSql)

        If dt.Rows.Count <> 0 Then
            TreeViewinit(trvIndex3)
            For II = 0 To dt.Rows.Count - 1
                ' Passes the first character, serial, name, icdcode, parentid and Level of each
                ' row to AddNodes3, which places the node in the tree.
                AddNodes3(dt.Rows(II).Item(0).ToString, dt.Rows(II).Item(1).ToString, dt.Rows(II).Item(2).ToString, dt.Rows(II).Item(3).ToString, dt.Rows(II).Item(4).ToString, dt.Rows(II).Item(5).ToString)
            Next
            ' Sorting happens once, after all nodes exist.
            TreeViewSort(trvIndex3)

        Else
            ' Only the empty-result branch hides PictureBox3's wait image and re-enables these
            ' controls before the message. The other branch leaves them as they are.
            ShowWaitGif(PictureBox3, False)
            Label21.Visible = False
            btnQuery3.Enabled = True
            trvIndex3.Enabled = True
            txtQuery3.Enabled = True
            RadioButton5.Enabled = True
            RadioButton6.Enabled = True
            MsgBox("搜尋不到所輸入資料!")
        End If

    End Sub

#End Region

End Class
