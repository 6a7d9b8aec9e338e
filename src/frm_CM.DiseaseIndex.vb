' Fills the trvIndex1 tree from the ICD10_idx table and shows the chosen entry's details from
' icd10_desc in the first detail panel. Nodes load lazily: BeforeExpand queries one level of
' children and gives a blank placeholder child to each entry that has children of its own, so it
' can still be expanded. AddNodes1 works the other way, building an entry's whole ancestor chain
' by recursing on parentid. Each entry node keeps its serial as Name and SelectedImageKey and its
' code as ImageKey. The expand handler reads those keys back to query the next level and to pass a
' code to Index1_result, which builds the query that ChkData_a runs and renders. AutoFlag1 is
' shared with AfterSelect and is cleared at the end of every expansion.
Imports System.Data.OleDb
Imports System.Object
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Public Class frm_CM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds entry serial under its parent in trvIndex1, first making sure the parent chain exists
    ''' by recursing once per ancestor. parentid is the parent's serial, and 0 marks a top-level
    ''' entry that goes under the letter node nIndex. In recursive calls nIndex is column 0 of the
    ''' query, the first character of the name. For an entry two levels deep, the call recurses to
    ''' its parent and then to the top-level ancestor, and nodes are added on the way back,
    ''' outermost first.
    ''' </summary>
    Private Sub AddNodes1(ByVal nIndex As String, ByVal serial As String, ByVal name As String, _
                                                                ByVal icdcode As String, ByVal parentid As String)
        ' Lets pending window messages, including user input, be handled between the database
        ' queries, so other handlers can run while the tree is only partly built.
        Application.DoEvents()
        Dim trvnode As TreeNode

        ' Fetches the parent's own row. Its five columns match this method's parameters in order,
        ' so each row can be passed straight back into AddNodes1. parentid is spliced in unquoted,
        ' so it must be numeric text.
        Dim strSQL As String = _
           "select distinct  left(name,1),serial,name,icdcode,parentid from ICD10_idx where [serial] =" & Replace(parentid, "'", "''") & " order by left(name,1), name"
        Dim tnode As TreeNode()

        ' parentid is a String compared with the number 0, so Visual Basic converts it to a
        ' number. "0" takes the top-level branch, and text that cannot be converted raises an
        ' exception here.
        If parentid = 0 Then

            ' The letter node is created the first time any entry under that letter is added, and
            ' later calls reuse it.
            tnode = trvIndex1.Nodes.Find(nIndex, True)
            If tnode.Length = 0 Then
                trvIndex1.Nodes.Add(nIndex.ToUpper(), nIndex.ToUpper())

            End If
            ' Find searches the letter node's whole subtree for the serial key, so an entry
            ' already present anywhere below that letter is not added again.
            tnode = trvIndex1.Nodes.Item(nIndex).Nodes.Find(serial, True)
            If tnode.Length = 0 Then
                trvnode = trvIndex1.Nodes(nIndex)
                ' Node layout used throughout the file: the key and SelectedImageKey hold serial,
                ' Text holds name and ImageKey holds the code. BeforeExpand later reads
                ' SelectedImageKey as the parent id for its child query.
                trvnode.Nodes.Add(serial, name, icdcode, serial)
                ' With sorting off, LastNode is the node just added, so entries carrying a code
                ' are shown in red.
                If icdcode <> "" Then trvnode.LastNode.ForeColor = Color.Red

            End If
        Else
            ' Non-top-level case: dt holds the parent row. An empty result adds nothing, so the
            ' entry stays out of the tree.
            Dim dt = CM.GetData(strSQL)
            If dt.Rows.Count = 0 Then
            Else

                ' Parent rows named exactly 'with' are handled before the rest, matching the order
                ' BeforeExpand uses when it lists children.
                Dim drwithindex = dt.Select("name='with'")
                If drwithindex.Length > 0 Then
                    For i As Integer = 0 To drwithindex.Length - 1
                        ' Recursing first guarantees the parent node is in the tree before it is
                        ' looked up by its serial on the next lines.
                        AddNodes1(drwithindex(i).Item(0).ToString(), drwithindex(i).Item(1).ToString(), _
                                               drwithindex(i).Item(2).ToString(), drwithindex(i).Item(3).ToString(), _
                                               drwithindex(i).Item(4).ToString())

                        ' Finds the parent anywhere in the tree by its serial (column 1), then
                        ' searches only inside that parent for this entry's serial, so it is
                        ' attached to that parent at most once.
                        tnode = trvIndex1.Nodes.Find(drwithindex(i).Item(1).ToString(), True)
                        trvnode = tnode(0)
                        tnode = trvnode.Nodes.Find(serial, True)

                        If tnode.Length = 0 Then
                            tnode = trvIndex1.Nodes.Find(drwithindex(i).Item(1).ToString(), True)
                            trvnode = tnode(0)
                            trvnode.Nodes.Add(serial, name, icdcode, serial)
                            If icdcode <> "" Then trvnode.LastNode.ForeColor = Color.Red
                        End If
                    Next
                End If

                ' The remaining parent rows, ordered by name, go through the same steps: recurse,
                ' then attach.
                Dim drindex = dt.Select("name<>'with'", "name")
                If drindex.Length > 0 Then
                    For i As Integer = 0 To drindex.Length - 1
                        AddNodes1(drindex(i).Item(0).ToString(), drindex(i).Item(1).ToString(), _
                                               drindex(i).Item(2).ToString(), drindex(i).Item(3).ToString(), _
                                               drindex(i).Item(4).ToString())

                        tnode = trvIndex1.Nodes.Find(drindex(i).Item(1).ToString(), True)
                        trvnode = tnode(0)
                        tnode = trvnode.Nodes.Find(serial, True)

                        If tnode.Length = 0 Then
                            tnode = trvIndex1.Nodes.Find(drindex(i).Item(1).ToString(), True)
                            trvnode = tnode(0)
                            trvnode.Nodes.Add(serial, name, icdcode, serial)
                            If icdcode <> "" Then trvnode.LastNode.ForeColor = Color.Red
                        End If

                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the selection to one of two handlers depending on AutoFlag1. BeforeExpand clears the
    ''' flag, so a selection that follows an expansion goes to AfterSelect11 unless the flag has
    ''' been set again.
    ''' </summary>
    Private Sub trvIndex1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvIndex1.AfterSelect
        If Not AutoFlag1 Then
            Call AfterSelect11()
        Else
            Call AfterSelect12()
        End If
    End Sub

    ''' <summary>
    ''' Loads one level of children just before a node opens, replacing whatever it held, including
    ''' the blank placeholder. It does this only when RadioButton1 is checked and AutoFlag1 is off,
    ''' and it clears the panel first because ChkData_a appends to it. Letter nodes (tree level 0)
    ''' list the top-level entries whose names begin with the node text. Deeper nodes list the rows
    ''' whose parentid is the node's serial.
    ''' </summary>
    Private Sub trvIndex1_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvIndex1.BeforeExpand

        ' Sorting is turned off so children keep the group order in which they are added below,
        ' with the 'with' entries first.
        trvIndex1.Sorted = False
        If RadioButton1.Checked And (Not AutoFlag1) Then
            cleartxt1()

            Dim nvl As String
            If e.Node.Level = 0 Then
                e.Node.Nodes.Clear()
                ' The left join against the distinct ParentIDs of level-1 rows fills column 3 only
                ' for entries that have children. The ORDER BY drops a '.' in the second position,
                ' so a name "X.yz" sorts as "Xyz". The node text is quote-doubled before it goes
                ' into the LIKE pattern.
                nvl = " SELECT serial, name, icdcode ,v_level.ParentID FROM ICD10_idx " & _
                      "left join (SELECT ParentID FROM ICD10_idx WHERE level = " & _
                      "1 " & _
                      "GROUP BY ParentID) v_level  " & _
                      "on ICD10_idx.serial = v_level.ParentID " & _
                      "where name like '" & Replace(e.Node.Text, "'", "''") & "%' and level=0 ORDER BY IIF(mid(NAME ,2,1)= '.', mid(NAME ,1,1)+mid(NAME ,3,len(NAME)),NAME)"
                Dim dt = CM.GetData(nvl)
                ' Splits the rows into three disjoint groups: exactly 'with', starting with 'with
                ' ', and everything else. The groups are added in that order.
                Dim drwith = dt.Select("name='with'")
                Dim drwithandicon = dt.Select("name like 'with %'")
                Dim dr = dt.Select("name<>'with' and name not like 'with %'")

                If drwith.Length > 0 Then
                    For i As Integer = 0 To drwith.Length - 1
                        If drwith(i).Item(3).ToString <> "" Then
                            ' A child with children of its own gets an empty placeholder node so
                            ' the tree draws an expand box. Expanding that child later clears the
                            ' placeholder and loads the real rows.
                            e.Node.Nodes.Add(drwith(i).Item(0).ToString(), drwith(i).Item(1).ToString(), drwith(i).Item(2).ToString(), drwith(i).Item(0).ToString()).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(drwith(i).Item(0).ToString(), drwith(i).Item(1).ToString(), drwith(i).Item(2).ToString(), drwith(i).Item(0).ToString())
                        End If

                        If drwith(i).Item(2).ToString <> "" Then e.Node.LastNode.ForeColor = Color.Red

                    Next
                End If

                If drwithandicon.Length > 0 Then
                    For i As Integer = 0 To drwithandicon.Length - 1
                        If drwithandicon(i).Item(3).ToString <> "" Then
                            e.Node.Nodes.Add(drwithandicon(i).Item(0).ToString(), drwithandicon(i).Item(1).ToString(), drwithandicon(i).Item(2).ToString(), drwithandicon(i).Item(0).ToString()).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(drwithandicon(i).Item(0).ToString(), drwithandicon(i).Item(1).ToString(), drwithandicon(i).Item(2).ToString(), drwithandicon(i).Item(0).ToString())
                        End If

                        If drwithandicon(i).Item(2).ToString <> "" Then e.Node.LastNode.ForeColor = Color.Red

                    Next
                End If

                If dr.Length > 0 Then
                    For i As Integer = 0 To dr.Length - 1
                        If dr(i).Item(3).ToString <> "" Then
                            e.Node.Nodes.Add(dr(i).Item(0).ToString(), dr(i).Item(1).ToString(), dr(i).Item(2).ToString(), dr(i).Item(0).ToString()).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(dr(i).Item(0).ToString(), dr(i).Item(1).ToString(), dr(i).Item(2).ToString(), dr(i).Item(0).ToString())
                        End If
                        If dr(i).Item(2).ToString <> "" Then e.Node.LastNode.ForeColor = Color.Red
                    Next
                End If

                ' A node that carries a code also shows that code's details. The quotes are
                ' doubled for the SQL built in Index1_result. Letter nodes have no ImageKey and
                ' show nothing.
                If e.Node.ImageKey <> "" Then
                    Call Index1_result(Replace(e.Node.ImageKey, "'", "''"))
                End If
            Else
                e.Node.Nodes.Clear()

                ' Children of an entry whose text is this phrase, in any letter case, are sorted
                ' by code instead of in the query's order.
                Dim IncExcWith As String = "WITH WEIGHT OF"
                Dim strsort As String = ""
                ' Tree level and table level differ by one: letter nodes are tree level 0, and
                ' top-level entries (table level 0) sit at tree level 1. Expanding a node at tree
                ' level 2 therefore queries its children with level=2 and checks level 3 for
                ' grandchildren when deciding on placeholders.
                nvl = " SELECT serial, name, icdcode ,v_level.ParentID FROM ICD10_idx " & _
                     "left join (SELECT ParentID FROM ICD10_idx WHERE level = " & _
                      (e.Node.Level + 1) & "  " & _
                      "GROUP BY ParentID) v_level  " & _
                      "on ICD10_idx.serial = v_level.ParentID " & _
                      "where ICD10_idx.parentid =" & _
                      Replace(e.Node.SelectedImageKey, "'", "''") & " and level=" & e.Node.Level & " ORDER BY name"
                Dim dt = CM.GetData(nvl)

                If e.Node.Text.ToUpper = IncExcWith Then
                    strsort = "icdcode"
                Else
                    strsort = ""
                End If

                Dim drwith = dt.Select("name='with'", strsort)
                If drwith.Length > 0 Then
                    For i As Integer = 0 To drwith.Length - 1
                        If drwith(i).Item(3).ToString <> "" Then
                            e.Node.Nodes.Add(drwith(i).Item(0).ToString(), drwith(i).Item(1).ToString(), drwith(i).Item(2).ToString(), drwith(i).Item(0).ToString()).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(drwith(i).Item(0).ToString(), drwith(i).Item(1).ToString(), drwith(i).Item(2).ToString(), drwith(i).Item(0).ToString())
                        End If
                        If drwith(i).Item(2).ToString <> "" Then e.Node.LastNode.ForeColor = Color.Red
                    Next
                Else
                    ' Only when there is no plain 'with' row are rows used whose 'with' is
                    ' preceded by a non-breaking space, ChrW(160).
                    Dim drwithnbsp = dt.Select("name='" & ChrW(160) & "with'")
                    If drwithnbsp.Length > 0 Then
                        For i As Integer = 0 To drwithnbsp.Length - 1
                            If drwithnbsp(i).Item(3).ToString <> "" Then
                                e.Node.Nodes.Add(drwithnbsp(i).Item(0).ToString(), drwithnbsp(i).Item(1).ToString(), drwithnbsp(i).Item(2).ToString(), drwithnbsp(i).Item(0).ToString()).Nodes.Add("", "")
                            Else
                                e.Node.Nodes.Add(drwithnbsp(i).Item(0).ToString(), drwithnbsp(i).Item(1).ToString(), drwithnbsp(i).Item(2).ToString(), drwithnbsp(i).Item(0).ToString())
                            End If
                            If drwithnbsp(i).Item(2).ToString <> "" Then e.Node.LastNode.ForeColor = Color.Red
                        Next

                    End If
                End If

                Dim drwithandicon = dt.Select("name like 'with %'", strsort)
                If drwithandicon.Length > 0 Then
                    For i As Integer = 0 To drwithandicon.Length - 1
                        If drwithandicon(i).Item(3).ToString <> "" Then
                            e.Node.Nodes.Add(drwithandicon(i).Item(0).ToString(), drwithandicon(i).Item(1).ToString(), drwithandicon(i).Item(2).ToString(), drwithandicon(i).Item(0).ToString()).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(drwithandicon(i).Item(0).ToString(), drwithandicon(i).Item(1).ToString(), drwithandicon(i).Item(2).ToString(), drwithandicon(i).Item(0).ToString())
                        End If
                        If drwithandicon(i).Item(2).ToString <> "" Then e.Node.LastNode.ForeColor = Color.Red
                    Next
                Else

                    ' Same fallback for the prefix group: rows with a non-breaking space on both
                    ' sides of 'with' are used only when no 'with ' row was found.
                    Dim drwithandicon1 = dt.Select("name like '" & ChrW(160) & "with" & ChrW(160) & "%'", strsort)
                    If drwithandicon1.Length > 0 Then
                        For i As Integer = 0 To drwithandicon1.Length - 1
                            If drwithandicon1(i).Item(3).ToString <> "" Then
                                e.Node.Nodes.Add(drwithandicon1(i).Item(0).ToString(), drwithandicon1(i).Item(1).ToString(), drwithandicon1(i).Item(2).ToString(), drwithandicon1(i).Item(0).ToString()).Nodes.Add("", "")
                            Else
                                e.Node.Nodes.Add(drwithandicon1(i).Item(0).ToString(), drwithandicon1(i).Item(1).ToString(), drwithandicon1(i).Item(2).ToString(), drwithandicon1(i).Item(0).ToString())
                            End If
                            If drwithandicon1(i).Item(2).ToString <> "" Then e.Node.LastNode.ForeColor = Color.Red
                        Next
                    End If
                End If

                ' The last group excludes all four 'with' spellings, plain and with non-breaking
                ' spaces, so those rows are not listed a second time.
                Dim dr = dt.Select("name<>'with' and name<>'" & ChrW(160) & "with' and name not like 'with %' and name not like '" & ChrW(160) & "with" & ChrW(160) & "%' ", strsort)
                If dr.Length > 0 Then
                    For i As Integer = 0 To dr.Length - 1
                        If dr(i).Item(3).ToString <> "" Then
                            e.Node.Nodes.Add(dr(i).Item(0).ToString(), dr(i).Item(1).ToString(), dr(i).Item(2).ToString(), dr(i).Item(0).ToString()).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(dr(i).Item(0).ToString(), dr(i).Item(1).ToString(), dr(i).Item(2).ToString(), dr(i).Item(0).ToString())
                        End If
                        If dr(i).Item(2).ToString <> "" Then e.Node.LastNode.ForeColor = Color.Red
                    Next
                End If

                If e.Node.ImageKey <> "" Then
                    Call Index1_result(Replace(e.Node.ImageKey, "'", "''"))
                End If
            End If
        End If
        ' Cleared after every expansion, whichever branch ran, so setting the flag skips loading
        ' for the next expansion only.
        AutoFlag1 = False
    End Sub

    ''' <summary>
    ''' Matches the code itself plus each shorter prefix down to three characters, where a prefix
    ''' row counts only if its flag is false, then passes the query to ChkData_a. For "X1234" the
    ''' loop runs for i = 1 and 2 and adds 'X123' and 'X12'. A code of three characters or fewer
    ''' matches only itself. icdcode must already have its quotes doubled.
    ''' </summary>
    Private Sub Index1_result(ByVal icdcode As String)
        Dim wcode As String = " code ='" & icdcode & "'"
        For i As Integer = 1 To icdcode.Length - 3
            wcode &= " or (code ='" & Mid(icdcode, 1, icdcode.Length - i) & "' and flag= false)"
        Next
        ' Sorting by code descending puts the exact code before its shorter prefixes, because a
        ' prefix sorts before any longer code that starts with it.
        Dim stSql As String = ("select code,engdesc,chtdesc,Includes,Excludes1,Excludes2," & _
                               "Flag,other1,other2,other3,other4,other5,other6,other7,other8,other9,other10,other11,other12,other13,other14,other15,other16,CC_MCC " & _
                               "from icd10_desc where " & wcode & "  order by Code Desc")

        Call ChkData_a(icdcode, stSql)
    End Sub

    ''' <summary>
    ''' Runs Sql and shows each returned row's descriptions as formatted text in txtDesc1, and
    ''' appends its include and exclude notes to txtin1, txtex11 and txtex21. All four boxes are
    ''' appended to, and the recorded offsets start at 0, so the boxes must be empty on entry, as
    ''' cleartxt1 leaves them. The row whose code equals icode also drives the incomplete-code label
    ''' and the CC/MCC label.
    ''' </summary>
    Sub ChkData_a(ByVal icode As String, ByVal Sql As String)
        Dim i As Integer
        ' Set first, so the check against each row's code further down compares with icode.
        txtCode1.Text = icode

        Dim t1, t2 As String
        Dim n, cc1, linelen As Integer
        Dim line As String
        t2 = vbCrLf & vbCrLf

        t1 = ""
        n = 0
        ' Indent used for plain description lines.
        line = "  "
        ' Mono's RichTextBox keeps each vbCrLf as two characters, so t2 moves selection offsets by 4.
        ' For example, a 9-character title at offset 0 puts the next entry at offset 13.
        linelen = t2.Length
        Dim DS = CM.GetData(Sql)

        Dim intCount As Integer = DS.Rows.Count
        If intCount > 0 Then
            Dim titlestr() As String
            Dim titlelen(), titlestart(), flagcol() As String
            Dim ct As Integer = -1
            ' 17 slots per row: slot 0 for engdesc and slots 1 to 16 for other1 to other16. ct
            ' rises with i, so row i uses slots 17*i to 17*i+16; with two rows the arrays hold 34
            ' slots and row 1 starts at slot 17. titlelen and titlestart hold numbers as strings.
            titlestr = New String(17 * intCount - 1) {}
            titlelen = New String(17 * intCount - 1) {}
            titlestart = New String(17 * intCount - 1) {}
            flagcol = New String(17 * intCount - 1) {}

            Dim IsFixFlag As Boolean

            For i = 0 To intCount - 1
                ' Records whether the row has any text at all for the description area.
                IsFixFlag = False

                ct = ct + 1
                titlestr(ct * 17) = DS.Rows(i).Item("engdesc").ToString.Trim
                If titlestr(ct * 17) <> "" Then
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other1").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 1) = DS.Rows(i).Item("other1").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other2").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 2) = DS.Rows(i).Item("other2").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other3").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 3) = DS.Rows(i).Item("other3").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other4").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 4) = DS.Rows(i).Item("other4").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other5").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 5) = DS.Rows(i).Item("other5").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other6").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 6) = DS.Rows(i).Item("other6").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other7").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 7) = DS.Rows(i).Item("other7").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other8").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 8) = DS.Rows(i).Item("other8").ToString.Trim
                    IsFixFlag = True
                End If

                If DS.Rows(i).Item("other9").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 9) = DS.Rows(i).Item("other9").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other10").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 10) = DS.Rows(i).Item("other10").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other11").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 11) = DS.Rows(i).Item("other11").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other12").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 12) = DS.Rows(i).Item("other12").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other13").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 13) = DS.Rows(i).Item("other13").ToString.Trim
                    IsFixFlag = True
                End If

                If DS.Rows(i).Item("other14").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 14) = DS.Rows(i).Item("other14").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other14").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 14) = DS.Rows(i).Item("other14").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other15").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 15) = DS.Rows(i).Item("other15").ToString.Trim
                    IsFixFlag = True
                End If
                If DS.Rows(i).Item("other16").ToString.Trim <> "" Then
                    titlestr(ct * 17 + 16) = DS.Rows(i).Item("other16").ToString.Trim
                    IsFixFlag = True
                End If

                If IsFixFlag Then
                    ' Slot 0 gets the code as a prefix, so engdesc "abc" with code X12 becomes
                    ' "X12 : abc". If engdesc is empty but another slot is set, the title is just
                    ' "X12 : ".
                    titlestr(ct * 17) = DS.Rows(i).Item("code").ToString.Trim & " : " & titlestr(ct * 17)
                    ' Only the row for the selected code updates the flag labels. A Flag of False
                    ' marks an incomplete code: the label shows that marker and ShowCode is given
                    ' the panel's code-flag controls.
                    If DS.Rows(i).Item("Code").ToString.Trim = icode Then
                        If DS.Rows(i).Item("Flag").ToString.Trim = "False" Then
                            labCodeFlag1.Text = "＊＊" & "不完整代碼"
                            Call ShowCode(lblCodeFlag1, cboCodeFlag1, txtCode1)
                        Else
                            labCodeFlag1.Text = ""
                            labCodeFlag1_1.Text = ""
                        End If

                    End If

                    ' CC shows the label in black and MCC in blue; any other value hides it.
                    If txtCode1.Text = DS.Rows(i).Item("code").ToString.Trim Then

                        Label27.Text = DS.Rows(i).Item("CC_MCC").ToString
                        If DS.Rows(i).Item("CC_MCC").ToString.Trim = "CC" Then
                            Label27.Visible = True
                            Label27.ForeColor = Color.Black
                        ElseIf DS.Rows(i).Item("CC_MCC").ToString.Trim = "MCC" Then
                            Label27.Visible = True
                            Label27.ForeColor = Color.Blue
                        Else
                            Label27.Visible = False
                        End If
                    End If
                End If
                ' Include and exclude notes are added for every row, even one with no description
                ' text, one line each in the form "code : text".
                If DS.Rows(i).Item("Includes").ToString.Trim <> "" Then
                    txtin1.Text = txtin1.Text & DS.Rows(i).Item("code").ToString.Trim & " : " & DS.Rows(i).Item("Includes").ToString.Trim & vbCrLf
                End If

                If DS.Rows(i).Item("Excludes1").ToString.Trim <> "" Then
                    txtex11.Text = txtex11.Text & DS.Rows(i).Item("code").ToString.Trim & " : " & DS.Rows(i).Item("Excludes1").ToString.Trim & vbCrLf
                End If

                If DS.Rows(i).Item("Excludes2").ToString.Trim <> "" Then
                    txtex21.Text = txtex21.Text & DS.Rows(i).Item("code").ToString.Trim & " : " & DS.Rows(i).Item("Excludes2").ToString.Trim & vbCrLf
                End If

            Next
            ' Scroll bars appear only on boxes that received text.
            If txtin1.Text <> "" Then
                txtin1.ScrollBars = ScrollBars.Both
            Else
                txtin1.ScrollBars = ScrollBars.None
            End If

            If txtex11.Text <> "" Then
                txtex11.ScrollBars = ScrollBars.Both
            Else
                txtex11.ScrollBars = ScrollBars.None
            End If

            If txtex21.Text <> "" Then
                txtex21.ScrollBars = ScrollBars.Both
            Else
                txtex21.ScrollBars = ScrollBars.None
            End If
            cc1 = 0
            ' Builds the text and records each entry's start offset (titlestart), length
            ' (titlelen) and style (flagcol). Empty slots add nothing.
            For i = 0 To UBound(titlestr)
                ' Slot 0 of each row is the title and gets style 1.
                If i Mod 17 = 0 Then
                    If titlestr(i) <> "" Then
                        titlestart(i) = cc1
                        flagcol(i) = "1"
                        txtDesc1.Text &= titlestr(i) & t2
                        titlelen(i) = titlestr(i).Length
                        cc1 = cc1 + titlestr(i).Length + linelen
                    End If

                Else
                    If titlestr(i) <> "" Then
                        ' A leading '|' is swapped for two spaces and gets style 2; other lines
                        ' get the two-space indent and style 3. For example, "|foo" becomes "
                        ' foo" of length 5, so if it starts at 13 the next entry starts at 22.
                        If Microsoft.VisualBasic.Left(titlestr(i), 1) = "|" Then
                            t1 = "  " & Microsoft.VisualBasic.Right(titlestr(i), (titlestr(i).Length - 1))

                            titlestart(i) = cc1
                            flagcol(i) = "2"
                            txtDesc1.Text &= t1 & t2
                            titlelen(i) = t1.Length
                            cc1 = cc1 + t1.Length + linelen
                        Else
                            t1 = line & titlestr(i)
                            titlestart(i) = cc1
                            flagcol(i) = "3"
                            txtDesc1.Text &= t1 & t2
                            titlelen(i) = t1.Length
                            cc1 = cc1 + t1.Length + linelen
                        End If
                    End If
                End If

            Next

            '將 txtDesc1 字串循序取出設定為同的格式
            Dim z As Integer
            ' Styles are applied from the last slot back to the first. Each range is selected from
            ' its stored start and length, which are converted from String to Integer, and then
            ' gets its font and colour. Slots with no text have no style and are skipped.
            For z = UBound(flagcol) To 0 Step -1
                Select Case flagcol(z)
                    Case "1"
                        txtDesc1.Select(titlestart(z), titlelen(z))
                        txtDesc1.SelectionFont = New Font("Consolas", 14, System.Drawing.FontStyle.Bold)
                        txtDesc1.SelectionColor = Color.Black
                    Case "2"
                        txtDesc1.Select(titlestart(z), titlelen(z))
                        txtDesc1.SelectionFont = New Font("Consolas", 12, Drawing.FontStyle.Italic)
                        txtDesc1.SelectionColor = Color.Blue
                    Case "3"
                        txtDesc1.Select(titlestart(z), titlelen(z))
                        txtDesc1.SelectionFont = New Font("Consolas", 12, Drawing.FontStyle.Regular)
                        txtDesc1.SelectionColor = Color.Black
                End Select
            Next
            ' Removes the selection left on the last styled range, the first title.
            txtDesc1.DeselectAll()
        End If
    End Sub

    ''' <summary>
    ''' Resets the first panel before new details load: it empties the text boxes and flag labels,
    ''' and empties and disables the code-flag combo and its label. ChkData_a relies on this because
    ''' it appends instead of replacing.
    ''' </summary>
    Private Sub cleartxt1()
        txtCode1.Text = ""
        labCodeFlag1.Text = ""
        labCodeFlag1_1.Text = ""
        txtDesc1.Text = ""

        txtin1.Text = ""
        txtex11.Text = ""
        txtex21.Text = ""
        cboCodeFlag1.Text = ""
        cboCodeFlag1.Items.Clear()
        cboCodeFlag1.Enabled = False
        lblCodeFlag1.Enabled = False
    End Sub

    ''' <summary>
    ''' The same reset for the second panel's controls. This panel has no second flag label to
    ''' clear.
    ''' </summary>
    Private Sub cleartxt2()
        txtCode2.Text = ""
        labCodeFlag2.Text = ""
        txtDesc2.Text = ""

        txtin2.Text = ""
        txtex12.Text = ""
        txtex22.Text = ""
        cboCodeFlag2.Text = ""
        cboCodeFlag2.Items.Clear()
        cboCodeFlag2.Enabled = False
        lblCodeFlag2.Enabled = False
    End Sub

    ''' <summary>
    ''' The same reset for the third panel, including its second flag label.
    ''' </summary>
    Private Sub cleartxt3()
        txtCode3.Text = ""
        labCodeFlag3.Text = ""
        labCodeFlag3_1.Text = ""
        txtDesc3.Text = ""

        txtin3.Text = ""
        txtex13.Text = ""
        txtex23.Text = ""
        cboCodeFlag3.Text = ""
        cboCodeFlag3.Items.Clear()
        cboCodeFlag3.Enabled = False
        lblCodeFlag3.Enabled = False
    End Sub

    ''' <summary>
    ''' The same reset for the fourth panel, including its second flag label.
    ''' </summary>
    Private Sub cleartxt4()
        txtCode4.Text = ""
        labCodeFlag4.Text = ""
        labCodeFlag4_1.Text = ""
        txtDesc4.Text = ""

        txtin4.Text = ""
        txtex14.Text = ""
        txtex24.Text = ""
        cboCodeFlag4.Text = ""
        cboCodeFlag4.Items.Clear()
        cboCodeFlag4.Enabled = False
        lblCodeFlag4.Enabled = False
    End Sub

    ''' <summary>
    ''' Empties a tree and turns off both built-in sorting and any custom sorter, so nodes stay in
    ''' the order they are added. The 'with'-first grouping used when loading children depends on
    ''' that order.
    ''' </summary>
    Private Sub TreeViewinit(ByVal trv As TreeView)
        trv.Nodes.Clear()
        trv.Sorted = False
        trv.TreeViewNodeSorter = Nothing
    End Sub

    ''' <summary>
    ''' Does the same as TreeViewinit but keeps the existing nodes.
    ''' </summary>
    Private Sub TreeViewNoSort(ByVal trv As TreeView)
        trv.Sorted = False
        trv.TreeViewNodeSorter = Nothing
    End Sub

End Class
