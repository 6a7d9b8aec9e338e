' Fills the ICD-10 lookup panel of the form from the icd10_desc table and drives the drug-index
' tree. ChkData_c and Index3_TwoCode_result both run a query through CM.GetData and lay each
' returned row out in 17 slots: the code with its English description, then other1 to other16.
' They append those slots to txtDesc3 as paragraphs, recording each paragraph's start offset and
' length, then walk the recorded ranges to apply bold, blue italic or regular fonts; Includes and
' Excludes text goes to three separate boxes. The radio-button handlers switch between the typed
' and auto-complete query boxes and seed trvIndex3 with letter nodes. The txtQuery4 handlers route
' Enter and the query button into autoQuery4, which finds a top node in trvIndex4 by letter or by
' a Parentid looked up in ICD10_drug_index, then a child keyed by the full text.
Option Explicit On

Partial Public Class frm_CM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the caller's Sql and renders every returned row. Sql must return code, engdesc, other1
    ''' to other16, Includes, Excludes1 and Excludes2, plus Flag and CC_MCC, which are read only for
    ''' the row whose code equals icode. Offsets begin at 0, so they line up with the text only when
    ''' txtDesc3 is empty on entry. txtDesc3 and the three Includes/Excludes boxes are appended to
    ''' and never cleared here, and with no rows nothing but txtCode3 changes.
    ''' </summary>
    Public Sub ChkData_c(ByVal icode As String, ByVal Sql As String) '選擇單一code結果、雙載明結果   '條件有所不同，故單獨處理
        Dim Rs_c As DataTable   '查詢結果
        Dim rowNum As Integer '結果筆數
        Dim tmpStr2_3 As String    '段落符號
        Dim tmpStrStartNo As Integer '段落起始行
        Dim tmpStrNo2_3 As Integer '段落行數
        Dim addSpace As String = "  " '縮排符號

        txtCode3.Text = icode   '查詢code
        tmpStr2_3 = vbCrLf & vbCrLf  '起手式為兩個空白行
        ' The separator is two CRLF pairs, four characters as written. Mono's RichTextBox keeps each vbCrLf as two characters,
        ' so each paragraph advances the Select offsets by 4.
        tmpStrNo2_3 = tmpStr2_3.Length
        ' Running character offset where the next paragraph will start in txtDesc3; it grows by
        ' each paragraph's length plus the separator length.
        tmpStrStartNo = 0

        Rs_c = CM.GetData(Sql)    '執行查詢
        rowNum = Rs_c.Rows.Count  '符合的結果有幾筆
        If rowNum > 0 Then
            Dim rowIndex As Integer = -1
            ' Each row owns 17 consecutive slots: slot 0 holds the description (later prefixed
            ' with the code) and slots 1 to 16 hold other1 to other16, so row r's slot k is at
            ' index r * 17 + k. For 2 rows the arrays hold 34 entries, indexes 0 to 33, and slots
            ' left Nothing produce no paragraph.
            Dim desc_c(17 * rowNum - 1) As String   '要顯示的字串
            ' Lengths and starts are kept in String arrays and converted back to Integer
            ' implicitly when they are passed to Select.
            Dim descLen_c(17 * rowNum - 1) As String     '要顯示的字串長度
            ' Type codes "1", "2" and "3" pick the font in the final loop; a slot never given a
            ' type stays Nothing and matches no Case there.
            Dim descType_c(17 * rowNum - 1) As String     '要顯示的字型 1 粗體 2 藍斜體  3 正常字體
            Dim descStart_c(17 * rowNum - 1) As String  '要顯示的起始行
            ' Becomes True once the row has any non-empty description or note; only then does slot
            ' 0 get the code prefix and do the completeness and CC/MCC checks run.
            Dim tmpBl As Boolean   '是否要顯示  
            Dim i2_3 As Integer  '
            For i2_3 = 0 To rowNum - 1
                tmpBl = False
                ' rowIndex climbs in step with i2_3, so the slot base is always the row's position
                ' in Rs_c.
                rowIndex = rowIndex + 1
                desc_c(rowIndex * 17) = Rs_c.Rows(i2_3).Item("engdesc").ToString.Trim '英文敘述
                If desc_c(rowIndex * 17) <> "" Then '加入顯示資料
                    tmpBl = True
                End If

                ' Each non-empty otherN lands in slot N of the row; an empty value leaves the slot
                ' Nothing, so it is skipped when rendering.
                If Rs_c.Rows(i2_3).Item("other1").ToString.Trim <> "" Then   'Notes	
                    desc_c(rowIndex * 17 + 1) = Rs_c.Rows(i2_3).Item("other1").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other2").ToString.Trim <> "" Then   'Code Also Records
                    desc_c(rowIndex * 17 + 2) = Rs_c.Rows(i2_3).Item("other2").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other3").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 3) = Rs_c.Rows(i2_3).Item("other3").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other4").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 4) = Rs_c.Rows(i2_3).Item("other4").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other5").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 5) = Rs_c.Rows(i2_3).Item("other5").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other6").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 6) = Rs_c.Rows(i2_3).Item("other6").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other7").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 7) = Rs_c.Rows(i2_3).Item("other7").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other8").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 8) = Rs_c.Rows(i2_3).Item("other8").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other9").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 9) = Rs_c.Rows(i2_3).Item("other9").ToString.Trim
                    tmpBl = True
                End If

                If Rs_c.Rows(i2_3).Item("other10").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 10) = Rs_c.Rows(i2_3).Item("other10").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other11").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 11) = Rs_c.Rows(i2_3).Item("other11").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other12").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 12) = Rs_c.Rows(i2_3).Item("other12").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other13").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 13) = Rs_c.Rows(i2_3).Item("other13").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other14").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 14) = Rs_c.Rows(i2_3).Item("other14").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other14").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 14) = Rs_c.Rows(i2_3).Item("other14").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other15").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 15) = Rs_c.Rows(i2_3).Item("other15").ToString.Trim
                    tmpBl = True
                End If
                If Rs_c.Rows(i2_3).Item("other16").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 16) = Rs_c.Rows(i2_3).Item("other16").ToString.Trim
                    tmpBl = True
                End If

                If tmpBl Then
                    ' When engdesc is empty but a note is present, slot 0 still becomes "code : "
                    ' so the code heads the row's notes; for code A00 and engdesc X it becomes
                    ' "A00 : X".
                    desc_c(rowIndex * 17) = Rs_c.Rows(i2_3).Item("code").ToString.Trim & " : " & desc_c(rowIndex * 17) '加入code
                    '加入顯示位置及長度資訊
                    If Rs_c.Rows(i2_3).Item("Code").ToString.Trim = icode Then '如果資料與使用者輸入的code相同,則檢查code是否完整
                        '使用者輸入的code不完整,故顯示原始輸入的不完整代碼
                        If Rs_c.Rows(i2_3).Item("Flag").ToString.Trim = "False" Then '不完整code
                            ' A row matching the typed code whose Flag text is "False" shows the
                            ' incomplete-code marker and passes the flag label, combo box and code
                            ' box to ShowCode; any other Flag clears both labCodeFlag3 labels.
                            labCodeFlag3.Text = "＊＊不完整代碼"
                            ShowCode(lblCodeFlag3, cboCodeFlag3, txtCode3)
                        Else
                            labCodeFlag3.Text = ""
                            labCodeFlag3_1.Text = ""
                        End If
                    End If

                    ' Compares against txtCode3.Text, which was set to icode at the top. The raw
                    ' CC_MCC value goes into Label28 first; "CC" then shows it in black, "MCC" in
                    ' blue, and anything else hides it.
                    If (txtCode3.Text = Rs_c.Rows(i2_3).Item("code").ToString.Trim) Then
                        Label28.Text = Rs_c.Rows(i2_3).Item("CC_MCC").ToString
                        If (Rs_c.Rows(i2_3).Item("CC_MCC").ToString.Trim = "CC") Then
                            Label28.Visible = True
                            Label28.ForeColor = Color.Black
                        ElseIf (Rs_c.Rows(i2_3).Item("CC_MCC").ToString.Trim = "MCC") Then
                            Label28.Visible = True
                            Label28.ForeColor = Color.Blue
                        Else
                            Label28.Visible = False
                        End If
                    End If
                End If

                ' Includes and Excludes lines are added for every row, whether or not tmpBl is
                ' set, each as "code : text" plus a line break, accumulating onto whatever the box
                ' already holds.
                If Rs_c.Rows(i2_3).Item("Includes").ToString.Trim <> "" Then '尚未include code個別處理
                    txtin3.Text = txtin3.Text & Rs_c.Rows(i2_3).Item("code").ToString.Trim & " : " & Rs_c.Rows(i2_3).Item("Includes").ToString.Trim & vbCrLf
                End If
                If Rs_c.Rows(i2_3).Item("Excludes1").ToString.Trim <> "" Then '尚未include code個別處理
                    txtex13.Text = txtex13.Text & Rs_c.Rows(i2_3).Item("code").ToString.Trim & " : " & Rs_c.Rows(i2_3).Item("Excludes1").ToString.Trim & vbCrLf
                End If
                If Rs_c.Rows(i2_3).Item("Excludes2").ToString.Trim <> "" Then '尚未include code個別處理
                    txtex23.Text = txtex23.Text & Rs_c.Rows(i2_3).Item("code").ToString.Trim & " : " & Rs_c.Rows(i2_3).Item("Excludes2").ToString.Trim & vbCrLf
                End If

            Next

            ' Scroll bars appear only when the box ends up with text, including text it held
            ' before this call.
            If txtin3.Text <> "" Then '預設scrollBars
                txtin3.ScrollBars = ScrollBars.Both
            Else
                txtin3.ScrollBars = ScrollBars.None
            End If
            If txtex13.Text <> "" Then '預設scrollBars
                txtex13.ScrollBars = ScrollBars.Both
            Else
                txtex13.ScrollBars = ScrollBars.None
            End If
            If txtex23.Text <> "" Then '預設scrollBars
                txtex23.ScrollBars = ScrollBars.Both
            Else
                txtex23.ScrollBars = ScrollBars.None
            End If

            ' This second pass turns slots into paragraphs in slot order, so each row's heading
            ' precedes its notes. Every paragraph is followed by the separator and advances
            ' tmpStrStartNo by its own length plus tmpStrNo2_3. For example, "A00 : X" (7 chars)
            ' starts at 0, and the next paragraph starts at 7 + 4 = 11.
            For i As Integer = 0 To UBound(desc_c) '顯示資料個別處理
                If i Mod 17 = 0 Then 'code+敘述(tmpLine加上"")
                    If desc_c(i) <> "" Then
                        descStart_c(i) = tmpStrStartNo
                        descType_c(i) = "1"
                        txtDesc3.Text = txtDesc3.Text & desc_c(i) & tmpStr2_3 '加入資料與段落
                        ' The recorded length excludes the separator, so formatting covers the
                        ' paragraph text but not the blank lines after it.
                        descLen_c(i) = desc_c(i).Length '字元數
                        tmpStrStartNo = tmpStrStartNo + desc_c(i).Length + tmpStrNo2_3
                    End If
                Else
                    If desc_c(i) <> "" Then '其他敘述另做處理
                        ' A note starting with "|" drops that character, gains the two-space
                        ' indent and is shown blue italic. Continuing the example, "|foo" becomes
                        ' "  foo" (5 chars), starts at 11, and moves the next start to 11 + 5 + 4
                        ' = 20.
                        If Microsoft.VisualBasic.Left(desc_c(i), 1) = "|" Then    'code first含有|符號
                            Dim tmpStr As String = addSpace + Microsoft.VisualBasic.Right(desc_c(i), desc_c(i).Length - 1)
                            descStart_c(i) = tmpStrStartNo   '段落起始行
                            descType_c(i) = "2"   '段落符號
                            txtDesc3.Text = txtDesc3.Text & tmpStr & tmpStr2_3  '顯示內容
                            descLen_c(i) = tmpStr.Length  '顯示長度
                            tmpStrStartNo = tmpStrStartNo + tmpStr.Length + tmpStrNo2_3 '下一段落開始行
                        Else
                            ' Other notes keep their full text behind the indent and are shown in
                            ' regular type.
                            Dim tmpStr As String = addSpace + desc_c(i)
                            descStart_c(i) = tmpStrStartNo
                            descType_c(i) = "3"
                            txtDesc3.Text = txtDesc3.Text & tmpStr & tmpStr2_3
                            descLen_c(i) = tmpStr.Length
                            tmpStrStartNo = tmpStrStartNo + tmpStr.Length + tmpStrNo2_3
                        End If
                    End If
                End If
            Next

            '從結尾到起始處理,顯示的長度與位置及顯示格式
            For i2_3 = UBound(descType_c) To 0 Step -1
                ' Formatting changes only font and colour, never the text, so the recorded offsets
                ' stay valid whichever order the slots are visited in; Nothing types fall through
                ' every Case.
                Select Case descType_c(i2_3)
                    Case "1"    '代碼 +敘述
                        txtDesc3.Select(descStart_c(i2_3), descLen_c(i2_3))
                        ' Headings use 14-point bold Consolas and notes use 12-point; a new Font
                        ' object is created for each selected range.
                        txtDesc3.SelectionFont = New Font("Consolas", 14, FontStyle.Bold)
                        txtDesc3.SelectionColor = Color.Black
                    Case "2"    'code first含有|符號
                        txtDesc3.Select(descStart_c(i2_3), descLen_c(i2_3))
                        txtDesc3.SelectionFont = New Font("Consolas", 12, FontStyle.Italic)
                        txtDesc3.SelectionColor = Color.Blue
                    Case "3"    '其他處理部分
                        txtDesc3.Select(descStart_c(i2_3), descLen_c(i2_3))
                        txtDesc3.SelectionFont = New Font("Consolas", 12, FontStyle.Regular)
                        txtDesc3.SelectionColor = Color.Black
                End Select
            Next

            ' Drops the last selection so no formatted range is left highlighted.
            txtDesc3.DeselectAll()
        End If
    End Sub

    ''' <summary>
    ''' Looks up two or more codes typed as one string joined by AND and renders them with the same
    ''' 17-slot layout and offset bookkeeping as ChkData_c. It skips the per-row completeness and
    ''' CC/MCC checks and instead marks the whole query as incomplete once any row is found. The
    ''' input is upper-cased before splitting, so "and" in any letter case works as the separator.
    ''' </summary>
    Private Sub Index3_TwoCode_result(ByVal icdcode As String) '雙code查詢
        ' Example: "a01 and b02" becomes "A01 AND B02", which splits into "A01 " and " B02"; each
        ' piece is trimmed before use.
        Dim tmpStrIdx_Split() As String = Split(icdcode.ToUpper.Trim, "AND") '分離出所有icdcode
        Dim tmpStr2_3 As String    '段落符號
        Dim tmpStrStartNo As Integer '段落起始行
        Dim tmpStrNo2_3 As Integer '段落行數
        Dim addSpace As String = "  " '縮排符號
        Dim Long_Idx, i_Idx As Integer
        Dim Code_Idx As String = ""
        Dim Rs_Idx As DataTable
        Dim i2_3 As Integer

        Long_Idx = UBound(tmpStrIdx_Split)
        ' Every piece but the last gets a trailing "or", so the example yields " code = 'A01' or
        ' code = 'B02'"; single quotes inside a piece are doubled before it is placed in the
        ' literal.
        For i_Idx = 0 To Long_Idx
            If i_Idx <> Long_Idx Then
                Code_Idx = Code_Idx & " code = '" & tmpStrIdx_Split(i_Idx).Trim.Replace("'", "''") & "' or "
            End If

            If i_Idx = Long_Idx Then
                Code_Idx = Code_Idx & " code = '" & tmpStrIdx_Split(i_Idx).Trim.Replace("'", "''") & "'"
            End If
        Next


        ' The fetched columns cover every column this method reads; sorting by code fixes the
        ' paragraph order in txtDesc3.
        Dim strSql As String = "select code,engdesc,chtdesc,Includes,Excludes1,Excludes2,Flag," & _
                                    "other1,other2,other3,other4,other5,other6,other7,other8,other9,other10,other11,other12,other13,other14,other15,other16" & _
                                    " from icd10_desc" & _
                                    " where " & Code_Idx & _
                                         " order by Code"

        ' txtCode3 gets the original text, not the upper-cased form used in the query.
        txtCode3.Text = icdcode  '查詢code
        tmpStr2_3 = vbCrLf & vbCrLf  '起手式為兩個空白行
        tmpStrStartNo = 0
        ' Mono's RichTextBox keeps each vbCrLf as two characters.
        tmpStrNo2_3 = tmpStr2_3.Length

        Rs_Idx = CM.GetData(strSql)    '執行查詢
        Dim rowNum As Integer = Rs_Idx.Rows.Count
        ' With no matching rows nothing beyond txtCode3 changes, and the incomplete-code marker is
        ' not set.
        If rowNum > 0 Then
            Dim rowIndex As Integer = -1
            Dim desc_c(17 * rowNum - 1) As String  '要顯示的字串
            Dim descLen_c(17 * rowNum - 1) As String    '要顯示的字串長度
            Dim descType_c(17 * rowNum - 1) As String   '要顯示的字型 1 粗體 2 藍斜體  3 正常字體
            Dim descStart_c(17 * rowNum - 1) As String  '要顯示的起始行
            For i2_3 = 0 To rowNum - 1
                ' Declared inside the loop, so it starts False for each row.
                Dim tmpBl As Boolean = False
                rowIndex = rowIndex + 1
                desc_c(rowIndex * 17) = Rs_Idx.Rows(i2_3).Item("engdesc").ToString.Trim '英文敘述
                If desc_c(rowIndex * 17) <> "" Then '加入顯示資料
                    tmpBl = True
                End If

                If Rs_Idx.Rows(i2_3).Item("other1").ToString.Trim <> "" Then   'Notes	
                    desc_c(rowIndex * 17 + 1) = Rs_Idx.Rows(i2_3).Item("other1").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other2").ToString.Trim <> "" Then   'Code Also Records
                    desc_c(rowIndex * 17 + 2) = Rs_Idx.Rows(i2_3).Item("other2").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other3").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 3) = Rs_Idx.Rows(i2_3).Item("other3").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other4").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 4) = Rs_Idx.Rows(i2_3).Item("other4").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other5").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 5) = Rs_Idx.Rows(i2_3).Item("other5").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other6").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 6) = Rs_Idx.Rows(i2_3).Item("other6").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other7").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 7) = Rs_Idx.Rows(i2_3).Item("other7").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other8").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 8) = Rs_Idx.Rows(i2_3).Item("other8").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other9").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 9) = Rs_Idx.Rows(i2_3).Item("other9").ToString.Trim
                    tmpBl = True
                End If

                If Rs_Idx.Rows(i2_3).Item("other10").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 10) = Rs_Idx.Rows(i2_3).Item("other10").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other11").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 11) = Rs_Idx.Rows(i2_3).Item("other11").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other12").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 12) = Rs_Idx.Rows(i2_3).Item("other12").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other13").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 13) = Rs_Idx.Rows(i2_3).Item("other13").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other14").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 14) = Rs_Idx.Rows(i2_3).Item("other14").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other14").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 14) = Rs_Idx.Rows(i2_3).Item("other14").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other15").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 15) = Rs_Idx.Rows(i2_3).Item("other15").ToString.Trim
                    tmpBl = True
                End If
                If Rs_Idx.Rows(i2_3).Item("other16").ToString.Trim <> "" Then   'Code First Records
                    desc_c(rowIndex * 17 + 16) = Rs_Idx.Rows(i2_3).Item("other16").ToString.Trim
                    tmpBl = True
                End If

                If tmpBl Then
                    ' Here tmpBl only governs the code prefix; no Flag or CC_MCC value is
                    ' consulted for any row.
                    desc_c(rowIndex * 17) = Rs_Idx.Rows(i2_3).Item("code").ToString.Trim & " : " & desc_c(rowIndex * 17)
                End If

                'Includes：
                If Rs_Idx.Rows(i2_3).Item("Includes").ToString.Trim <> "" Then '尚未include code個別處理
                    ' As in ChkData_c, Includes and Excludes accumulate onto existing box text;
                    ' unlike ChkData_c, scroll bar settings are not adjusted afterwards.
                    txtin3.Text = txtin3.Text & Rs_Idx.Rows(i2_3).Item("code").ToString.Trim & " : " & Rs_Idx.Rows(i2_3).Item("Includes").ToString.Trim & vbCrLf
                End If
                If Rs_Idx.Rows(i2_3).Item("Excludes1").ToString.Trim <> "" Then '尚未include code個別處理
                    txtex13.Text = txtex13.Text & Rs_Idx.Rows(i2_3).Item("code").ToString.Trim & " : " & Rs_Idx.Rows(i2_3).Item("Excludes1").ToString.Trim & vbCrLf
                End If
                If Rs_Idx.Rows(i2_3).Item("Excludes2").ToString.Trim <> "" Then '尚未include code個別處理
                    txtex23.Text = txtex23.Text & Rs_Idx.Rows(i2_3).Item("code").ToString.Trim & " : " & Rs_Idx.Rows(i2_3).Item("Excludes2").ToString.Trim & vbCrLf
                End If

            Next

            ' Same paragraph layout as in ChkData_c: each non-empty slot adds its text plus the
            ' separator, records its start and length, and moves tmpStrStartNo on.
            For i As Integer = 0 To UBound(desc_c) '顯示資料個別處理
                If i Mod 17 = 0 Then '如果是每一組ICD code的第一筆，應該是ICD的"code+敘述"，將其加入tmpLine的最後面，加上""
                    If desc_c(i) <> "" Then
                        descStart_c(i) = tmpStrStartNo
                        descType_c(i) = "1"
                        txtDesc3.Text = txtDesc3.Text & desc_c(i) & tmpStr2_3 '加入資料與段落
                        descLen_c(i) = desc_c(i).Length '字元數
                        tmpStrStartNo = tmpStrStartNo + desc_c(i).Length + tmpStrNo2_3  '計算下一行的行數
                    End If
                Else  '非每組ICD code的第一筆，就是ICD的說明了，其他處理....
                    If desc_c(i) <> "" Then '其他敘述另做處理
                        If Microsoft.VisualBasic.Left(desc_c(i), 1) = "|" Then    'code first含有|符號
                            Dim tmpStr As String = addSpace + Microsoft.VisualBasic.Right(desc_c(i), desc_c(i).Length - 1)
                            descStart_c(i) = tmpStrStartNo   '段落起始行
                            descType_c(i) = "2"   '段落符號
                            txtDesc3.Text = txtDesc3.Text & tmpStr & tmpStr2_3  '顯示內容
                            descLen_c(i) = tmpStr.Length  '顯示長度
                            tmpStrStartNo = tmpStrStartNo + tmpStr.Length + tmpStrNo2_3 '下一段落開始行
                        Else
                            Dim tmpStr As String = addSpace + desc_c(i)
                            descStart_c(i) = tmpStrStartNo
                            descType_c(i) = "3"
                            txtDesc3.Text = txtDesc3.Text & tmpStr & tmpStr2_3
                            descLen_c(i) = tmpStr.Length
                            tmpStrStartNo = tmpStrStartNo + tmpStr.Length + tmpStrNo2_3
                        End If
                    End If
                End If
            Next

            '從結尾到起始處理,顯示的長度與位置及顯示格式
            For i2_3 = UBound(descType_c) To 0 Step -1
                ' Applies fonts from the recorded ranges; slots never given a type match no Case.
                Select Case descType_c(i2_3)
                    Case "1"    '代碼 +敘述
                        txtDesc3.Select(descStart_c(i2_3), descLen_c(i2_3))
                        txtDesc3.SelectionFont = New Font("Consolas", 14, FontStyle.Bold)
                        txtDesc3.SelectionColor = Color.Black
                    Case "2"    'code first含有|符號
                        txtDesc3.Select(descStart_c(i2_3), descLen_c(i2_3))
                        txtDesc3.SelectionFont = New Font("Consolas", 12, FontStyle.Italic)
                        txtDesc3.SelectionColor = Color.Blue
                    Case "3"    '其他處理部分
                        txtDesc3.Select(descStart_c(i2_3), descLen_c(i2_3))
                        txtDesc3.SelectionFont = New Font("Consolas", 12, FontStyle.Regular)
                        txtDesc3.SelectionColor = Color.Black
                End Select
            Next

            txtDesc3.DeselectAll()

            '雙code dynamic loookup
            labCodeFlag3.Text = "＊＊不完整代碼" '已顯示代碼為不完整狀態
            ' The marker is set whenever any row matched, regardless of the rows' Flag values, and
            ' ShowCode then receives the same three controls as in ChkData_c.
            ShowCode(lblCodeFlag3, cboCodeFlag3, txtCode3) '顯示具代碼
        End If
    End Sub

    ''' <summary>
    ''' Switches trvIndex3 to auto-complete mode. After TreeViewinit it adds one top node per letter
    ''' from A to W (23 nodes), each keyed and labelled by its letter.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then
            TreeViewinit(trvIndex3)
            For i As Integer = Asc("A") To Asc("W")
                ' Add returns the new letter node, and the empty child added under it gives the
                ' node an expand glyph before any real children exist.
                Call trvIndex3.Nodes.Add(Chr(i), Chr(i)).Nodes.Add("", "")
            Next

            ' The auto-complete box replaces txtQuery3 while this button is checked; unchecking
            ' swaps them back without touching the tree.
            txtQuery3Auto.Visible = True
            txtQuery3Auto.Text = ""
            txtQuery3Auto.Focus()
            txtQuery3.Visible = False
        Else
            txtQuery3Auto.Visible = False
            txtQuery3.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Only the checked transition resets the tree and the typed query box; the unchecked event
    ''' does nothing here.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked Then  '開始索引查詢 Start Indexes
            TreeViewinit(trvIndex3)
            txtQuery3.Text = ""
            txtQuery3.Focus()
        End If
    End Sub

    Private Sub txtQuery4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuery4.KeyPress
        ' Enter runs the same path as the query button; btnQuery4_Click does not use its sender or
        ' event arguments, so Nothing is passed.
        If e.KeyChar = vbCr Then      'vbCr是Enter鍵的keychar
            Call btnQuery4_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtQuery4_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtQuery4.MouseDoubleClick
        ' Selecting all on double-click lets the next keystroke replace the whole query.
        txtQuery4.SelectAll()
    End Sub

    Private Sub btnQuery4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery4.Click
        ' In auto mode a blank or whitespace-only entry is silently ignored, so autoQuery4 always
        ' sees at least one non-space character from here. In typed mode the text is not trimmed,
        ' so spaces alone count as input and go on to keyQuery4.
        If RadioButton7.Checked Then  '自動查詢
            If txtQuery4Auto.Text.Trim <> "" Then
                Call autoQuery4()
            End If
        Else  '輸入ATC_Level3代碼。例如N05AB,則為index N
            If txtQuery4.Text = "" Then
                MsgBox("請輸入要尋找的資料!")
                txtQuery4.Focus()
            Else   '找到大索引，並展開所有子索引
                Call keyQuery4()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Locates the typed text in trvIndex4, setting AutoFlag4 True on entry and False whenever a
    ''' lookup fails; the tree is collapsed first so only the found path is left open.
    ''' </summary>
    Private Sub autoQuery4()
        Dim NodeIndex As Integer '大索引標題
        Dim NodeIndex_sub As Integer '小索引標題

        AutoFlag4 = True
        trvIndex4.CollapseAll() '先收合
        ' Branches on the untrimmed length: one character is treated as a top-level letter key and
        ' anything longer as a substance prefix. Case 0 cannot arise through btnQuery4_Click,
        ' which requires non-blank text.
        Select Case txtQuery4Auto.Text.Length
            Case 0 '沒有輸入資料
                txtQuery4Auto.Focus()
            Case 1 '搜尋大索引
                ' With length 1 the substring is the whole text.
                NodeIndex = trvIndex4.Nodes.IndexOfKey(txtQuery4Auto.Text.Substring(0, 1))
                If NodeIndex = -1 Then
                    MsgBox("搜尋不到所輸入資料!")

                    AutoFlag4 = False
                Else
                    trvIndex4.SelectedNode = trvIndex4.Nodes(NodeIndex)
                    trvIndex4.SelectedNode.Expand()
                End If
                ' Focus moves to the tree whether or not the letter was found.
                trvIndex4.Focus()

            Case Else

                Dim icode, SqlStr_Idx As String
                ' The trimmed text becomes a LIKE prefix, so "ab" matches substances beginning
                ' with "ab"; the first match by SortID supplies the Parentid used as the top-node
                ' key.
                icode = txtQuery4Auto.Text.Trim
                Dim Rs_Idx As DataTable
                SqlStr_Idx = "select Parentid from ICD10_drug_index" & _
                                    " where substance like '" & icode.Replace("'", "''") & "%'" & _
                                    " order by SortID"
                Rs_Idx = CM.GetData(SqlStr_Idx)      '執行查詢
                If Rs_Idx.Rows.Count > 0 Then
                    NodeIndex = trvIndex4.Nodes.IndexOfKey(Rs_Idx.Rows(0).Item(0))
                Else
                    ' With no matching substance, the first typed character is tried as the
                    ' top-node key instead.
                    NodeIndex = trvIndex4.Nodes.IndexOfKey(txtQuery4Auto.Text.Substring(0, 1))
                End If

                If NodeIndex = -1 Then
                    MsgBox("搜尋不到所輸入資料!")
                    AutoFlag4 = False
                Else
                    trvIndex4.SelectedNode = trvIndex4.Nodes(NodeIndex)

                    '輸入鋪載劑的中文敘述
                    NodeIndex_sub = trvIndex4.Nodes(NodeIndex).Nodes.IndexOfKey(txtQuery4Auto.Text)

                    ' The child is looked up by the full untrimmed text, so that text must equal a
                    ' child key exactly rather than just start it as in the SQL prefix; on failure
                    ' the top node stays selected.
                    If NodeIndex_sub = -1 Then
                        MsgBox("搜尋不到所輸入資料!")

                        AutoFlag4 = False
                    Else
                        trvIndex4.SelectedNode = trvIndex4.Nodes(NodeIndex).Nodes(NodeIndex_sub)
                        ' Only a found child is expanded; a top node found in this branch is
                        ' selected but not expanded.
                        trvIndex4.SelectedNode.Expand()
                    End If
                End If
                ' Focus goes to the tree after every outcome of this branch, including failed
                ' lookups.
                trvIndex4.Focus()

        End Select
    End Sub

End Class
