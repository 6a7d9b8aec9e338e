''' <summary>
''' Looks up the ICD code in icdCode and shows its descriptive text in a form sized to fit its
''' contents. When the form loads, it builds a filter that matches the exact code plus each shorter
''' prefix of at least three characters. ShowCode then sends the filter, through CM.GetData, to the
''' icd10_desc table. It writes a styled listing into txtDesc1, appends the Includes, Excludes1 and
''' Excludes2 notes to their own boxes, and sets the CC/MCC label. ShowWaitGif shows a loading
''' picture while the query runs.
''' </summary>
Public Class frmContent
    Public icdCode As String
    Dim CM As New CM

    Private Sub frmContent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False

        txtCode1.Font = boldFont
        txtin1.Font = tagFont
        txtex11.Font = tagFont
        txtex21.Font = tagFont

        ' icdCode must be set before the form loads; single quotes are doubled so the code stays
        ' inside its SQL string literal.
        Dim codeSQL As String = " code ='" & icdCode.Replace("'", "''") & "'"

        Dim i As Integer
        ' Adds each shorter prefix down to three characters, limited to rows whose flag is false.
        ' For "A0101" the loop runs for i = 1 and 2 and adds "A010" and "A01". A code of three
        ' characters or fewer adds no prefixes and matches only exactly.
        For i = 1 To icdCode.Length - 3
            codeSQL = codeSQL & " or (code ='" & Mid(icdCode, 1, icdCode.Length - i).Replace("'", "''") & "' and flag= false)"
        Next

        Label23.Visible = True
        ShowWaitGif(PictureBox2, True)
        ' Lets the label and loading picture paint before the query blocks the UI thread.
        Application.DoEvents()
        ShowCode(codeSQL)
        Label23.Visible = False
        ShowWaitGif(PictureBox2, False)
    End Sub

    Private Sub ShowCode(ByVal CodeSQL As String)
        ' Under ordinary string ordering a prefix sorts before its longer codes, so the descending
        ' order lists the exact code first and then its shorter parents.
        Dim codeS As String = "select code,engdesc,chtdesc,Includes,Excludes1,Excludes2,Flag,other1,other2,other3,other4,other5,other6,other7,other8,other9,other10,other11,other12,other13,other14,other15,other16,CC_MCC from icd10_desc where " & CodeSQL & " order by Code Desc"
        txtCode1.Text = icdCode

        Dim LineTab As String = vbCrLf & vbCrLf
        Dim NextStart = 0
        ' Mono's RichTextBox keeps each vbCrLf as two characters, so the two CRLFs advance selection
        ' offsets by 4.
        Dim LineTabLen As Integer = LineTab.Length
        Dim dt As DataTable
        dt = CM.GetData(codeS)
        Dim ii As Integer
        Dim ir As Integer = dt.Rows.Count

        If ir > 0 Then
            Dim Ci = -1
            Dim Txt(), TxtLen(), TxtStyle(), TxtStart() As String
            ' Each result row owns 17 slots: slot 0 holds the heading built from engdesc, and
            ' slots 1 to 16 hold other1 to other16. Ci always equals ii, so row ii starts at slot
            ' ii * 17.
            ReDim Txt(17 * ir - 1)
            ReDim TxtLen(17 * ir - 1)
            ReDim TxtStyle(17 * ir - 1)
            ReDim TxtStart(17 * ir - 1)

            For ii = 0 To ir - 1
                ' isWrite records whether the row has any text; only then does the row get its
                ' code-prefixed heading and a chance to set Label4.
                Dim isWrite As Boolean = False
                Ci = Ci + 1 '0,1,2,3...

                Txt(Ci * 17) = dt.Rows(ii).Item("engdesc").ToString.Trim()
                If Txt(Ci * 17) <> "" Then
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other1").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 1) = dt.Rows(ii).Item("other1").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other2").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 2) = dt.Rows(ii).Item("other2").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other3").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 3) = dt.Rows(ii).Item("other3").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other4").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 4) = dt.Rows(ii).Item("other4").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other5").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 5) = dt.Rows(ii).Item("other5").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other6").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 6) = dt.Rows(ii).Item("other6").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other7").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 7) = dt.Rows(ii).Item("other7").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other8").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 8) = dt.Rows(ii).Item("other8").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other9").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 9) = dt.Rows(ii).Item("other9").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other10").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 10) = dt.Rows(ii).Item("other10").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other11").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 11) = dt.Rows(ii).Item("other11").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other12").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 12) = dt.Rows(ii).Item("other12").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other13").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 13) = dt.Rows(ii).Item("other13").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other14").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 14) = dt.Rows(ii).Item("other14").ToString.Trim
                    isWrite = True
                End If
                If dt.Rows(ii).Item("other14").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 14) = dt.Rows(ii).Item("other14").ToString.Trim
                    isWrite = True
                End If
                If dt.Rows(ii).Item("other15").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 15) = dt.Rows(ii).Item("other15").ToString.Trim
                    isWrite = True
                End If

                If dt.Rows(ii).Item("other16").ToString.Trim <> "" Then
                    Txt(Ci * 17 + 16) = dt.Rows(ii).Item("other16").ToString.Trim
                    isWrite = True
                End If

                If isWrite Then
                    ' A row with only other-text still gets a heading, such as "A01 : " when
                    ' engdesc is empty.
                    Txt(Ci * 17) = dt.Rows(ii).Item("code").ToString.Trim & " : " & Txt(Ci * 17)
                    ' Only the row whose code equals the requested code sets Label4. A value of CC
                    ' shows in black and MCC in blue, and any other value hides the label.
                    If txtCode1.Text = dt.Rows(ii).Item("code").ToString.Trim Then 'Purpose : 直接拿去elixltbr這筆ICD CODE的CC_MCC標籤
                        Label4.Text = dt.Rows(ii).Item("CC_MCC").ToString
                        If dt.Rows(ii).Item("CC_MCC").ToString.Trim = "CC" Then
                            Label4.Visible = True
                            Label4.ForeColor = Color.Black
                        ElseIf dt.Rows(ii).Item("CC_MCC").ToString.Trim = "MCC" Then
                            Label4.Visible = True
                            Label4.ForeColor = Color.Blue
                        Else : Label4.Visible = False
                        End If
                    End If
                End If

                ' These boxes are appended to and never cleared here, so each line is prefixed
                ' with its code to tell the matched codes apart.
                If dt.Rows(ii).Item("Includes").ToString.Trim <> "" Then
                    txtin1.Text = txtin1.Text & dt.Rows(ii).Item("code").ToString.Trim & " : " & dt.Rows(ii).Item("Includes").ToString.Trim & vbCrLf
                End If
                If dt.Rows(ii).Item("Excludes1").ToString.Trim <> "" Then
                    txtex11.Text = txtex11.Text & dt.Rows(ii).Item("code").ToString.Trim & " : " & dt.Rows(ii).Item("Excludes1").ToString.Trim & vbCrLf
                End If
                If dt.Rows(ii).Item("Excludes2").ToString.Trim <> "" Then
                    txtex21.Text = txtex21.Text & dt.Rows(ii).Item("code").ToString.Trim & " : " & dt.Rows(ii).Item("Excludes2").ToString.Trim & vbCrLf
                End If
            Next

            Dim iii As Integer
            For iii = 0 To UBound(Txt)
                ' Headings get style 1, bold at 14 points.
                If iii Mod 17 = 0 Then '----------每17行的第0行
                    If Txt(iii) <> "" Then
                        ' TxtStart, TxtLen and TxtStyle store each line's start offset, length and
                        ' style, for the styling pass below.
                        TxtStart(iii) = NextStart
                        TxtStyle(iii) = "1"
                        txtDesc1.Text = txtDesc1.Text & Txt(iii) & LineTab
                        TxtLen(iii) = Txt(iii).Length
                        ' NextStart is the offset of the next line. A 20-character heading moves it
                        ' from 0 to 24.
                        NextStart += Txt(iii).Length + LineTabLen
                    End If
                Else '----------每17行除了第0行剩下的16行
                    If Txt(iii) <> "" Then
                        ' A line that starts with "|" loses the pipe, is indented two spaces and
                        ' gets style 2, blue italic. For "|foo" the shown text is "  foo", whose
                        ' length is 5, so NextStart moves on by 9.
                        If Microsoft.VisualBasic.Left(Txt(iii), 1) = "|" Then
                            Dim value11 = "  " & Microsoft.VisualBasic.Right(Txt(iii), Txt(iii).Length - 1)
                            TxtStart(iii) = NextStart
                            TxtStyle(iii) = "2"
                            txtDesc1.Text = txtDesc1.Text & value11 & LineTab
                            TxtLen(iii) = value11.Length
                            NextStart += value11.Length + LineTabLen
                        Else
                            ' Any other non-empty line is indented two spaces and gets style 3,
                            ' regular black.
                            Dim value12 = "  " & Txt(iii)
                            TxtStart(iii) = NextStart
                            TxtStyle(iii) = "3"
                            txtDesc1.Text = txtDesc1.Text & value12 & LineTab
                            TxtLen(iii) = value12.Length
                            NextStart += value12.Length + LineTabLen
                        End If
                    End If
                End If
            Next

            Dim tj As Integer
            ' Empty slots have no style, so Select Case skips them; each styled range uses the
            ' offsets recorded while the text was built. Those offsets hold only while txtDesc1
            ' starts out empty and every line break counts as the characters of LineTab.
            For tj = UBound(TxtStyle) To 0 Step -1
                Select Case TxtStyle(tj)
                    Case "1"
                        txtDesc1.Select(TxtStart(tj), TxtLen(tj))
                        txtDesc1.SelectionFont = New Font("Consolas", 14, FontStyle.Bold)
                        txtDesc1.SelectionColor = Color.Black
                    Case "2"
                        txtDesc1.Select(TxtStart(tj), TxtLen(tj))
                        txtDesc1.SelectionFont = New Font("Consolas", 12, FontStyle.Italic)
                        txtDesc1.SelectionColor = Color.Blue
                    Case "3"
                        txtDesc1.Select(TxtStart(tj), TxtLen(tj))
                        txtDesc1.SelectionFont = New Font("Consolas", 12, FontStyle.Regular)
                        txtDesc1.SelectionColor = Color.Black
                End Select
            Next tj
            ' Clears the last selection so no styled range stays highlighted.
            txtDesc1.DeselectAll()

        End If 'ir>0
    End Sub

    Private Sub ShowWaitGif(ByVal p As PictureBox, ByVal Showtype As Boolean)
        If Showtype = True Then
            p.Visible = True
            ' The box is resized to the image's own size so the whole picture shows.
            p.Image = My.Resources.Resource1.loadingpic
            p.Height = p.Image.Height
            p.Width = p.Image.Width

        Else
            p.Visible = False
        End If
    End Sub

End Class
