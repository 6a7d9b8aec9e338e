' Builds and answers the index trees on the form: selecting or expanding a node in trvIndex1 to
' trvIndex4 loads that node's children from the index tables, then either looks up the node's code
' or fills a grid. Tree nodes follow one convention: the key and SelectedImageKey hold the row
' serial, Text holds the name and ImageKey holds the code, and red text marks a node that carries
' a code. A node whose row has children gets an empty placeholder child so it shows an expander,
' and trvIndex3_BeforeExpand swaps the placeholder for the real children. AutoFlag3 chooses which
' selection handler runs for trvIndex3 and is reset to False at the end of each expand, while
' AddNodes3 rebuilds the full path from a root letter down to one entry by walking parent rows.
Partial Public Class frm_CM
    Inherits System.Windows.Forms.Form

#Region "Index"
#Region "Btn_Code"

#Region "External Cause Nodes"
    ''' <summary>
    ''' Places one external-cause entry under its ancestors by recursion: for a non-root entry it
    ''' reads the parent row, places that parent first, and so on up to level 0. At level 0 it
    ''' attaches the entry under a root keyed by nIndex. For example, an entry whose parent is
    ''' serial 57 (level 1), whose parent is serial 12 (level 0), builds the root letter, then 12,
    ''' then 57, then the entry. Nodes that already exist are found by serial and not added twice.
    ''' </summary>
    Private Sub AddNodes3(ByVal nIndex As String, ByVal serial As String, ByVal name As String, ByVal icdcode As String, ByVal parentid As String, ByVal level As String)
        ' Each call opens its own connection from cntxt, so a chain of ancestors opens one
        ' connection per level, one after another.
        Dim connection As New System.Data.OleDb.OleDbConnection(cntxt)
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim nodes As TreeNode
        Dim nds2() As TreeNode
        Dim reader As System.Data.OleDb.OleDbDataReader = Nothing
        ' The query returns the parent row, whose first column is the first letter of its name.
        ' When that parent is at level 0, the letter becomes nIndex in the recursive call and so
        ' names the root node. parentid is placed in the text without quotes, so it must be
        ' numeric.
        Dim sqlstring As String = "select distinct  left(name,1),serial,name,icdcode,parentid,[Level] from ICD10_eidx where [serial] =" + Replace(parentid, "'", "''") + " order by left(name,1), name"

        ' Lets pending window messages run before each query, since a deep chain of ancestors runs
        ' one query after another on the UI thread.
        Application.DoEvents()
        If level = 0 Then
            ' Root nodes are keyed by the upper-cased letter, and a match anywhere in the tree
            ' counts, so a letter root is created only once.
            nds2 = trvIndex3.Nodes.Find(nIndex, True)
            If nds2.Length = 0 Then
                trvIndex3.Nodes.Add(nIndex.ToUpper, nIndex.ToUpper)
            End If
            ' The duplicate check searches only under this root, because serials are unique within
            ' the tree and a level-0 entry can only sit under its own letter.
            nds2 = trvIndex3.Nodes(nIndex).Nodes.Find(serial, True)
            If nds2.Length = 0 Then
                nodes = trvIndex3.Nodes(nIndex)
                ' Key is the serial, text is the name, ImageKey is the code and SelectedImageKey
                ' is the serial again, which BeforeExpand later reads as the parent id for child
                ' queries.
                nodes.Nodes.Add(serial, name, icdcode, serial)
                If icdcode <> "" Then
                    nodes.LastNode.ForeColor = Color.Red
                End If
            End If
        Else
            connection.Open()
            ' Reader, command and connection are released even when a query or placement throws.
            Try
                cmd.Connection = connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlstring
                reader = cmd.ExecuteReader()

                If reader.HasRows Then
                    reader.Read()
                    ' Recursion places the parent, and through it every ancestor, before this
                    ' entry looks for the parent node.
                    AddNodes3(reader(0).ToString, reader(1).ToString, reader(2).ToString, reader(3).ToString, reader(4).ToString, reader(5).ToString)
                    ' The parent is searched across the whole tree because it may sit under any
                    ' letter root.
                    nds2 = trvIndex3.Nodes.Find(reader(1).ToString(), True)
                    ' A parent that was not placed, because its own parent row is missing, leaves
                    ' this entry out as well.
                    If nds2.Length > 0 Then
                        nodes = nds2(0)
                        ' If the entry is already under its parent, nothing is added.
                        nds2 = nodes.Nodes.Find(serial, True)

                        If nds2.Length = 0 Then
                            nds2 = trvIndex3.Nodes.Find(reader(1).ToString, True)
                            nodes = nds2(0)
                            nodes.Nodes.Add(serial, name, icdcode, serial)
                            If icdcode <> "" Then
                                nodes.LastNode.ForeColor = Color.Red
                            End If
                        End If
                    End If

                End If

            Finally
                If reader IsNot Nothing Then reader.Close()
                cmd.Dispose()
                connection.Close()
                connection.Dispose()
            End Try
        End If
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Clears the detail fields and looks up the selected node's code when it has one. Quotes are
    ''' doubled and every hyphen is removed, so a key ending in a dash is looked up without it. Both
    ''' tree levels are handled the same way.
    ''' </summary>
    Private Sub AfterSelect11()
        cleartxt1()
        If trvIndex1.SelectedNode.Level = 0 Then
            If trvIndex1.SelectedNode.ImageKey <> "" Then
                Index1_result(Replace(trvIndex1.SelectedNode.ImageKey, "'", "''").Replace("-", ""))
            End If
        Else
            If trvIndex1.SelectedNode.ImageKey <> "" Then
                Index1_result(Replace(trvIndex1.SelectedNode.ImageKey, "'", "''").Replace("-", ""))
            End If
        End If
    End Sub
    ''' <summary>
    ''' For a root node, throws away the existing children and reloads the level-0 index entries
    ''' whose names start with the node's text, then looks up the root's own code. Non-root
    ''' selections do nothing here.
    ''' </summary>
    Private Sub AfterSelect12()
        cleartxt1()
        If trvIndex1.SelectedNode.Level = 0 Then
            trvIndex1.SelectedNode.Nodes.Clear()
            Dim i As Integer
            Dim CMSel As DataTable
            Dim filtered1() As DataRow
            Dim filtered2() As DataRow
            Dim filtered3() As DataRow
            Dim cursQuery As String

            ' The left join against the distinct ParentIDs of level-1 rows fills column 3 only for
            ' entries that have children. For example, serial 40 with two level-1 children gets
            ' ParentID 40 once, because GROUP BY keeps the join from repeating the row.
            cursQuery = " SELECT serial, name, icdcode ,v_level.ParentID FROM ICD10_idx left join " & _
                             "(SELECT ParentID FROM ICD10_idx WHERE level = 1 GROUP BY ParentID) v_level " & _
                             " on ICD10_idx.serial = v_level.ParentID where name like '" + Replace(Me.trvIndex1.SelectedNode.Text, "'", "''") + "%' and level=0" & _
                             " ORDER BY name"
            CMSel = CM.GetData(cursQuery)

            ' Children are added in three passes: the entry named exactly "with", then the entries
            ' starting with "with ", then all the rest. This puts the "with" entries ahead of the
            ' alphabetical list.
            filtered1 = CMSel.Select("name='with'")
            If filtered1.Length > 0 Then
                For i = 0 To filtered1.Length - 1
                    If filtered1(i)(3).ToString <> "" Then
                        ' An entry with children gets an empty placeholder child so the tree draws
                        ' an expander before the real children are loaded.
                        trvIndex1.SelectedNode.Nodes.Add(filtered1(i)(0).ToString, filtered1(i)(1).ToString, filtered1(i)(2).ToString, filtered1(i)(0).ToString).Nodes.Add("", "")
                    Else
                        trvIndex1.SelectedNode.Nodes.Add(filtered1(i)(0).ToString, filtered1(i)(1).ToString, filtered1(i)(2).ToString, filtered1(i)(0).ToString)
                    End If
                    If filtered1(i)(2).ToString <> "" Then
                        trvIndex1.SelectedNode.LastNode.ForeColor = Color.Red
                    End If

                Next
            End If

            filtered2 = CMSel.Select("name like 'with %'")
            If filtered2.Length > 0 Then
                For i = 0 To filtered2.Length - 1
                    If filtered2(i)(3).ToString <> "" Then
                        trvIndex1.SelectedNode.Nodes.Add(filtered2(i)(0).ToString, filtered2(i)(1).ToString, filtered2(i)(2).ToString, filtered2(i)(0).ToString).Nodes.Add("", "")
                    Else
                        trvIndex1.SelectedNode.Nodes.Add(filtered2(i)(0).ToString, filtered2(i)(1).ToString, filtered2(i)(2).ToString, filtered2(i)(0).ToString)
                    End If
                    If filtered2(i)(2).ToString <> "" Then
                        trvIndex1.SelectedNode.LastNode.ForeColor = Color.Red
                    End If

                Next
            End If
            ' The third filter is the exact complement of the first two, so each row is added
            ' exactly once.
            filtered3 = CMSel.Select("name<>'with' and name not like 'with %'")
            If filtered3.Length > 0 Then
                For i = 0 To filtered3.Length - 1
                    If filtered3(i)(3).ToString <> "" Then
                        trvIndex1.SelectedNode.Nodes.Add(filtered3(i)(0).ToString, filtered3(i)(1).ToString, filtered3(i)(2).ToString, filtered3(i)(0).ToString).Nodes.Add("", "")
                    Else
                        trvIndex1.SelectedNode.Nodes.Add(filtered3(i)(0).ToString, filtered3(i)(1).ToString, filtered3(i)(2).ToString, filtered3(i)(0).ToString)
                    End If
                    If filtered3(i)(2).ToString <> "" Then
                        trvIndex1.SelectedNode.LastNode.ForeColor = Color.Red
                    End If

                Next
            End If
            If trvIndex1.SelectedNode.ImageKey <> "" Then
                ' Only quotes are doubled here; hyphens are kept, unlike in AfterSelect11.
                Index1_result(Replace(trvIndex1.SelectedNode.ImageKey, "'", "''"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' AutoFlag3 is cleared at the end of every BeforeExpand on this tree, so AfterSelect32 runs
    ''' only while something else has set the flag and no expand has happened since.
    ''' </summary>
    Private Sub trvIndex3_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvIndex3.AfterSelect
        If AutoFlag3 = False Then
            AfterSelect31()
        Else
            AfterSelect32()
        End If
    End Sub
    Private Sub AfterSelect31()
        cleartxt3()
        If trvIndex3.SelectedNode.ImageKey <> "" Then
            ' The key is compared upper-cased against this one literal value and sent to the
            ' two-code lookup. Every other code goes through Index3_result.
            If UCase(trvIndex3.SelectedNode.ImageKey) = "T17 AND T18" Then
                Index3_TwoCode_result(Replace(trvIndex3.SelectedNode.ImageKey, "'", "''").Replace("-", ""))
            Else
                Index3_result(Replace(trvIndex3.SelectedNode.ImageKey, "'", "''").Replace("-", ""))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same reload as AfterSelect12, but against ICD10_eidx and trvIndex3. The root's code is then
    ''' passed to Index1_result.
    ''' </summary>
    Private Sub AfterSelect32()
        cleartxt3()
        If trvIndex3.SelectedNode.Level = 0 Then
            trvIndex3.SelectedNode.Nodes.Clear()
            Dim i As Integer
            Dim CMSel As DataTable
            Dim filtered1() As DataRow
            Dim filtered2() As DataRow
            Dim filtered3() As DataRow
            Dim cursQuery As String

            ' Column 3 is non-empty only when a level-1 ICD10_eidx row names this serial as its
            ' parent, and that decides whether the node gets a placeholder child.
            cursQuery = " SELECT serial, name, icdcode ,v_level.ParentID FROM ICD10_eidx left join " & _
                             "(SELECT ParentID FROM ICD10_eidx WHERE level = 1 GROUP BY ParentID) v_level " & _
                             " on ICD10_eidx.serial = v_level.ParentID where name like '" + Replace(Me.trvIndex3.SelectedNode.Text, "'", "''") + "%' and level=0" & _
                             " ORDER BY name"
            CMSel = CM.GetData(cursQuery)

            ' The same three-pass ordering puts "with" first, then "with ..." entries, then the
            ' rest.
            filtered1 = CMSel.Select("name='with'")
            If filtered1.Length > 0 Then
                For i = 0 To filtered1.Length - 1
                    If filtered1(i)(3).ToString <> "" Then
                        trvIndex3.SelectedNode.Nodes.Add(filtered1(i)(0).ToString, filtered1(i)(1).ToString, filtered1(i)(2).ToString, filtered1(i)(0).ToString).Nodes.Add("", "")
                    Else
                        trvIndex3.SelectedNode.Nodes.Add(filtered1(i)(0).ToString, filtered1(i)(1).ToString, filtered1(i)(2).ToString, filtered1(i)(0).ToString)
                    End If
                    If filtered1(i)(2).ToString <> "" Then
                        trvIndex3.SelectedNode.LastNode.ForeColor = Color.Red
                    End If

                Next
            End If

            filtered2 = CMSel.Select("name like 'with %'")
            If filtered2.Length > 0 Then
                For i = 0 To filtered2.Length - 1
                    If filtered2(i)(3).ToString <> "" Then
                        trvIndex3.SelectedNode.Nodes.Add(filtered2(i)(0).ToString, filtered2(i)(1).ToString, filtered2(i)(2).ToString, filtered2(i)(0).ToString).Nodes.Add("", "")
                    Else
                        trvIndex3.SelectedNode.Nodes.Add(filtered2(i)(0).ToString, filtered2(i)(1).ToString, filtered2(i)(2).ToString, filtered2(i)(0).ToString)
                    End If
                    If filtered2(i)(2).ToString <> "" Then
                        trvIndex3.SelectedNode.LastNode.ForeColor = Color.Red
                    End If

                Next
            End If
            filtered3 = CMSel.Select("name<>'with' and name not like 'with %'")
            If filtered3.Length > 0 Then
                For i = 0 To filtered3.Length - 1
                    If filtered3(i)(3).ToString <> "" Then
                        trvIndex3.SelectedNode.Nodes.Add(filtered3(i)(0).ToString, filtered3(i)(1).ToString, filtered3(i)(2).ToString, filtered3(i)(0).ToString).Nodes.Add("", "")
                    Else
                        trvIndex3.SelectedNode.Nodes.Add(filtered3(i)(0).ToString, filtered3(i)(1).ToString, filtered3(i)(2).ToString, filtered3(i)(0).ToString)
                    End If
                    If filtered3(i)(2).ToString <> "" Then
                        trvIndex3.SelectedNode.LastNode.ForeColor = Color.Red
                    End If

                Next
            End If
            If trvIndex3.SelectedNode.ImageKey <> "" Then
                Index1_result(Replace(trvIndex3.SelectedNode.ImageKey, "'", "''"))
            End If
        End If
    End Sub

#Region "Neoplasm"
    ''' <summary>
    ''' For a neoplasm root node that has no children yet, loads its child names once; later
    ''' selections keep them. For a child node, it shows in dgvCM2 the neoplasm rows whose
    ''' parentname or name equals the node's key.
    ''' </summary>
    Private Sub AfterSelect21()
        Dim dt As New DataTable

        Dim i As Integer
        Dim filtered As DataTable
        Dim idxSql As String
        Dim idxSql2 As String
        cleartxt2()
        If trvIndex2.SelectedNode.Level = 0 Then
            If trvIndex2.SelectedNode.Nodes.Count = 0 Then
                ' Each child node uses the row's name as both key and text, and that key is later
                ' matched against ICD10_neo.
                idxSql = "select name  from ICD10_neo_index where Parentid like '" + Replace(trvIndex2.SelectedNode.Text, "'", "''") & "%' order by SortID"
                dt = CM.GetData(idxSql)
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        trvIndex2.SelectedNode.Nodes.Add(dt.Rows(i)(0).ToString, dt.Rows(i)(0).ToString)
                    Next
                End If
            End If
        Else
            ' The seven selected columns are set up by position below, so their order here must
            ' match the header and width setup.
            idxSql2 = "select name as [Neoplasm],Malignant_Primary,Malignant_Secondary,[Malignant_Ca in situ],Benign,Uncertain_Behavior,Unspecified from ICD10_neo where parentname = '" + Replace(trvIndex2.SelectedNode.Name, "'", "''") + "' or name = '" + Replace(trvIndex2.SelectedNode.Name, "'", "''") + "' order by pkey"
            filtered = CM.GetData(idxSql2)
            ' dgvCM2First is True only while the grid is bound and its columns set up, and it is
            ' cleared before the first cell is made current.
            dgvCM2First = True
            ' When no rows match, the grid's DataSource is left as it was and no cell is made
            ' current.
            If filtered.Rows.Count > 0 Then
                dgvCM2.DataSource = filtered
                dgvCM2.Columns(0).HeaderText = "Neoplasm"
                dgvCM2.Columns(0).Width = 90
                dgvCM2.Columns(1).HeaderText = "Malignant Primary"
                dgvCM2.Columns(1).Width = 80
                dgvCM2.Columns(2).HeaderText = "Malignant Secondary"
                dgvCM2.Columns(2).Width = 90
                dgvCM2.Columns(3).HeaderText = "Ca in situ"
                dgvCM2.Columns(3).Width = 100
                dgvCM2.Columns(4).HeaderText = "Benign"
                dgvCM2.Columns(4).Width = 80
                dgvCM2.Columns(5).HeaderText = "Uncertain"
                dgvCM2.Columns(5).Width = 80
                dgvCM2.Columns(6).HeaderText = "Unspecified Behavior"
                dgvCM2.Columns(6).Width = 100
            End If
            dgvCM2First = False
            If filtered.Rows.Count > 0 Then
                ' The first code column is chosen rather than the name column, and
                ' dgvCM2FirstSelect is raised just before the selection moves.
                dgvCM2FirstSelect = True
                ' Mono raises no SelectionChanged when a cell's Selected is set, so the cell is made current.
                dgvCM2.CurrentCell = dgvCM2.Rows(0).Cells(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike AfterSelect21, this always clears and reloads a root's children, and it does nothing
    ''' for child nodes.
    ''' </summary>
    Private Sub AfterSelect22()
        Dim dt As New DataTable
        Dim i As Integer
        Dim idxSql As String
        cleartxt2()
        If trvIndex2.SelectedNode.Level = 0 Then
            trvIndex2.SelectedNode.Nodes.Clear()
            idxSql = "select name  from ICD10_neo_index where Parentid like '" + Replace(trvIndex2.SelectedNode.Text, "'", "''") & "%' order by SortID"
            dt = CM.GetData(idxSql)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    trvIndex2.SelectedNode.Nodes.Add(dt.Rows(i)(0).ToString, dt.Rows(i)(0).ToString)
                Next
            End If
        End If
    End Sub
#End Region

#Region "Drug"

    ''' <summary>
    ''' Drug counterpart of AfterSelect21: a root node gets its substances once, and a child node
    ''' fills dgvCM4 with rows whose parentname or substance equals the node's key.
    ''' </summary>
    Private Sub AfterSelect41()
        Dim dt As New DataTable

        Dim i As Integer
        Dim filtered As DataTable
        Dim idxSql As String
        Dim idxSql2 As String
        cleartxt4()
        If trvIndex4.SelectedNode.Level = 0 Then
            If trvIndex4.SelectedNode.Nodes.Count = 0 Then
                ' Root children here are matched on substance starting with the node text, with no
                ' ORDER BY, while AfterSelect42 matches on Parentid ordered by SortID.
                idxSql = "select substance from ICD10_drug_index where substance like '" + Replace(trvIndex4.SelectedNode.Text, "'", "''") & "%'"
                dt = CM.GetData(idxSql)
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        trvIndex4.SelectedNode.Nodes.Add(dt.Rows(i)(0).ToString, dt.Rows(i)(0).ToString)
                    Next
                End If
            End If
        Else
            ' The seven columns are set up by position below, so their order here must stay in
            ' step with the header setup.
            idxSql2 = "select Substance,unintentional,[self-harm],Assault,Undetermined,effect,Underdosing from ICD10_drug where parentname = '" + Replace(trvIndex4.SelectedNode.Name, "'", "''") + "' or substance = '" + Replace(trvIndex4.SelectedNode.Name, "'", "''") + "' order by pkey"
            filtered = CM.GetData(idxSql2)
            ' dgvCM4First is True only during binding and column setup, the same pattern as
            ' dgvCM2First.
            dgvCM4First = True
            If filtered.Rows.Count > 0 Then
                dgvCM4.DataSource = filtered
                dgvCM4.Columns(0).HeaderText = "Substance"
                dgvCM4.Columns(0).Width = 90
                dgvCM4.Columns(1).HeaderText = "Poisoning, Accidental (Unintentional)"
                dgvCM4.Columns(1).Width = 110
                dgvCM4.Columns(2).HeaderText = "Poisoning, Intentional Self-Harm"
                dgvCM4.Columns(2).Width = 100
                dgvCM4.Columns(3).HeaderText = "Poisoning, Assault"
                dgvCM4.Columns(3).Width = 90
                dgvCM4.Columns(4).HeaderText = "Poisoning, Undetermined"
                dgvCM4.Columns(4).Width = 110
                dgvCM4.Columns(5).HeaderText = "Adverse Effect"
                dgvCM4.Columns(5).Width = 80
                dgvCM4.Columns(6).HeaderText = "Underdosing"
                dgvCM4.Columns(6).Width = 100
            End If
            dgvCM4First = False
            If filtered.Rows.Count > 0 Then
                dgvCM4FirstSelect = True
                ' Mono raises no SelectionChanged when a cell's Selected is set, so the cell is made current.
                dgvCM4.CurrentCell = dgvCM4.Rows(0).Cells(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always clears and reloads a drug root's children, taken from rows whose Parentid starts with
    ''' the node text and ordered by SortID.
    ''' </summary>
    Private Sub AfterSelect42()
        Dim dt As New DataTable
        Dim i As Integer
        Dim idxSql As String
        cleartxt4()
        If trvIndex4.SelectedNode.Level = 0 Then
            trvIndex4.SelectedNode.Nodes.Clear()
            idxSql = "select substance from ICD10_drug_index where Parentid like '" + Replace(trvIndex4.SelectedNode.Text, "'", "''") & "%' order by SortID"
            dt = CM.GetData(idxSql)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    trvIndex4.SelectedNode.Nodes.Add(dt.Rows(i)(0).ToString, dt.Rows(i)(0).ToString)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the real children of an external-cause node just before it opens, replacing the
    ''' placeholder. This happens only when RadioButton5 is checked and the expand did not come from
    ''' AutoFlag3.
    ''' </summary>
    Private Sub trvIndex3_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trvIndex3.BeforeExpand
        ' Sorting is switched off so the tree keeps the "with"-first insertion order instead of
        ' re-sorting alphabetically.
        trvIndex3.Sorted = False
        If Me.RadioButton5.Checked = True And Me.AutoFlag3 = False Then
            Dim i As Integer
            Dim CMSel As DataTable
            Dim filtered1() As DataRow
            Dim filtered2() As DataRow
            Dim filtered3() As DataRow
            Dim cursQuery As String

            cleartxt3()
            ' Tree roots are treated like AfterSelect32: level-0 entries are matched by name
            ' prefix.
            If e.Node.Level = 0 Then
                ' Clearing removes the placeholder child as well as any children loaded earlier.
                e.Node.Nodes.Clear()

                cursQuery = " SELECT serial, name, icdcode ,v_level.ParentID FROM ICD10_eidx left join " & _
                                 "(SELECT ParentID FROM ICD10_eidx WHERE level = 1 GROUP BY ParentID) v_level " & _
                                 " on ICD10_eidx.serial = v_level.ParentID where name like '" + Replace(e.Node.Text, "'", "''") + "%' and level=0" & _
                                 " ORDER BY name"
                CMSel = CM.GetData(cursQuery)

                filtered1 = CMSel.Select("name='with'")
                If filtered1.Length > 0 Then
                    For i = 0 To filtered1.Length - 1
                        If filtered1(i)(3).ToString <> "" Then
                            e.Node.Nodes.Add(filtered1(i)(0).ToString, filtered1(i)(1).ToString, filtered1(i)(2).ToString, filtered1(i)(0).ToString).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(filtered1(i)(0).ToString, filtered1(i)(1).ToString, filtered1(i)(2).ToString, filtered1(i)(0).ToString)
                        End If
                        If filtered1(i)(2).ToString <> "" Then
                            e.Node.LastNode.ForeColor = Color.Red
                        End If

                    Next
                End If

                filtered2 = CMSel.Select("name like 'with %'")
                If filtered2.Length > 0 Then
                    For i = 0 To filtered2.Length - 1
                        If filtered2(i)(3).ToString <> "" Then
                            e.Node.Nodes.Add(filtered2(i)(0).ToString, filtered2(i)(1).ToString, filtered2(i)(2).ToString, filtered2(i)(0).ToString).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(filtered2(i)(0).ToString, filtered2(i)(1).ToString, filtered2(i)(2).ToString, filtered2(i)(0).ToString)
                        End If
                        If filtered2(i)(2).ToString <> "" Then
                            e.Node.LastNode.ForeColor = Color.Red
                        End If

                    Next
                End If
                filtered3 = CMSel.Select("name<>'with' and name not like 'with %'")
                If filtered3.Length > 0 Then
                    For i = 0 To filtered3.Length - 1
                        If filtered3(i)(3).ToString <> "" Then
                            e.Node.Nodes.Add(filtered3(i)(0).ToString, filtered3(i)(1).ToString, filtered3(i)(2).ToString, filtered3(i)(0).ToString).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(filtered3(i)(0).ToString, filtered3(i)(1).ToString, filtered3(i)(2).ToString, filtered3(i)(0).ToString)
                        End If
                        If filtered3(i)(2).ToString <> "" Then
                            e.Node.LastNode.ForeColor = Color.Red
                        End If

                    Next
                End If

                ' Looks up the expanded root's own code after its children are in place.
                If e.Node.ImageKey <> "" Then
                    Index1_result(Replace(e.Node.ImageKey, "'", "''"))
                End If
            Else
                ' Below the root, tree level n holds data rows of level n-1, so a node's children
                ' are rows at data level n. The child-detection join therefore looks at level n+1.
                e.Node.Nodes.Clear()
                ' For example, expanding a tree node at level 1 whose SelectedImageKey is 57
                ' selects level-1 rows with parentid 57. Each is flagged when some level-2 row has
                ' that row's serial as its parentid.
                cursQuery = " SELECT serial, name, icdcode ,v_level.ParentID FROM ICD10_eidx left join " & _
                               "(SELECT ParentID FROM ICD10_eidx WHERE level = " & e.Node.Level + 1 & " GROUP BY ParentID) v_level " & _
                               " on ICD10_eidx.serial = v_level.ParentID where ICD10_eidx.parentid =" + Replace(e.Node.SelectedImageKey, "'", "''") & " and level=" & e.Node.Level & _
                               " ORDER BY name"
                CMSel = CM.GetData(cursQuery)

                filtered1 = CMSel.Select("name='with'")
                If filtered1.Length > 0 Then
                    For i = 0 To filtered1.Length - 1
                        If filtered1(i)(3).ToString <> "" Then
                            e.Node.Nodes.Add(filtered1(i)(0).ToString, filtered1(i)(1).ToString, filtered1(i)(2).ToString, filtered1(i)(0).ToString).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(filtered1(i)(0).ToString, filtered1(i)(1).ToString, filtered1(i)(2).ToString, filtered1(i)(0).ToString)
                        End If
                        If filtered1(i)(2).ToString <> "" Then
                            e.Node.LastNode.ForeColor = Color.Red
                        End If

                    Next
                End If

                filtered2 = CMSel.Select("name like 'with %'")
                If filtered2.Length > 0 Then
                    For i = 0 To filtered2.Length - 1
                        If filtered2(i)(3).ToString <> "" Then
                            e.Node.Nodes.Add(filtered2(i)(0).ToString, filtered2(i)(1).ToString, filtered2(i)(2).ToString, filtered2(i)(0).ToString).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(filtered2(i)(0).ToString, filtered2(i)(1).ToString, filtered2(i)(2).ToString, filtered2(i)(0).ToString)
                        End If
                        If filtered2(i)(2).ToString <> "" Then
                            e.Node.LastNode.ForeColor = Color.Red
                        End If

                    Next
                End If
                filtered3 = CMSel.Select("name<>'with' and name not like 'with %'")
                If filtered3.Length > 0 Then
                    For i = 0 To filtered3.Length - 1
                        If filtered3(i)(3).ToString <> "" Then
                            e.Node.Nodes.Add(filtered3(i)(0).ToString, filtered3(i)(1).ToString, filtered3(i)(2).ToString, filtered3(i)(0).ToString).Nodes.Add("", "")
                        Else
                            e.Node.Nodes.Add(filtered3(i)(0).ToString, filtered3(i)(1).ToString, filtered3(i)(2).ToString, filtered3(i)(0).ToString)
                        End If
                        If filtered3(i)(2).ToString <> "" Then
                            e.Node.LastNode.ForeColor = Color.Red
                        End If

                    Next
                End If

                If e.Node.ImageKey <> "" Then
                    ' A non-root node's code goes to Index3_result, while a root's code goes to
                    ' Index1_result above.
                    Index3_result(Replace(e.Node.ImageKey, "'", "''"))
                End If

            End If
        End If
        ' Reset whatever branch ran, and even when loading was skipped, so the flag lasts for a
        ' single expand.
        Me.AutoFlag3 = False
    End Sub

    ''' <summary>
    ''' Looks up a code together with its shorter parent codes and hands the query to ChkData_c. The
    ''' exact code always matches. Each prefix down to three characters matches only where flag is
    ''' false. For example, ABCDE adds ABCD and ABC. A code of three characters or fewer adds no
    ''' prefixes, because the loop's upper bound is zero or less.
    ''' </summary>
    Private Sub Index3_result(ByVal icdcode As String)
        Dim txtSql As String

        Dim cdsql As String
        Dim l As Integer

        ' icdcode is used as received, so callers must already have doubled its quotes.
        cdsql = " code ='" & icdcode & "'"
        For l = 1 To icdcode.Length - 3
            cdsql = cdsql + " or (code ='" + Mid(icdcode, 1, icdcode.Length - l) & "' and flag= false)"
        Next

        ' Descending code order puts the longest, most specific match first.
        txtSql = "select code,engdesc,chtdesc,Includes,Excludes1,Excludes2,Flag,other1,other2,other3,other4,other5,other6,other7,other8,other9,other10,other11,other12,other13,other14,other15,other16,CC_MCC from icd10_desc where " & cdsql & "  order by Code Desc "

        ChkData_c(icdcode, txtSql)

    End Sub
#End Region

#End Region
End Class
