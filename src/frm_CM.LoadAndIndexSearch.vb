' Handles this form's startup and its search entry points for the alphabetic and eidx indexes.
' Load stops the program if the Access database is missing beside the executable. Otherwise it
' fills four autocomplete boxes from their lookup tables, overlays them on the plain query boxes
' and sets fonts. Each query button picks a mode from its radio button. Autocomplete mode rebuilds
' A–Z root nodes and then walks to a node by letter and serial, setting AutoFlag1 or AutoFlag3.
' Keyword mode builds a LIKE filter on [memo] and refills the tree from CM.GetData.
Imports System.Data.OleDb


Partial Public Class frm_CM
  Inherits System.Windows.Forms.Form

  Private WithEvents rad As System.Windows.Forms.RadioButton

  ''' <summary>
  ''' End stops the whole process, so disposing this form always ends the program.
  ''' </summary>
  Private Sub frm_CM_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    ' No Me.Dispose() here: under Mono it raises Disposed again and recurses until the stack overflows.
    End
  End Sub

  ''' <summary>
  ''' F5 routes to Button2's handler only while that button is enabled, so the shortcut cannot run
  ''' an action the UI has disabled.
  ''' </summary>
  Private Sub frm_CM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
      Case Keys.F5
        If Button2.Enabled = True Then
          Button2_Click(0, EventArgs.Empty)
        End If
      Case Keys.F1
        frmImage.ShowDialog()
      Case Keys.F2
        ' Not ShowDialog: Selfrom disposes itself before it opens FrmAllSee, and under Mono a
        ' dialog opened from a disposed modal form does not show.
        Selfrom.Show()
    End Select
  End Sub

#Region "Custom Variables"
#End Region

#Region "DataGrid Column Style"
#End Region

  Private Sub frm_CM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' The rest of Load and every later query assume this file exists, so the check must come
    ' before any AutoCompleteBind call opens a connection.
    If Not System.IO.File.Exists(Application.StartupPath + "\ICD10_CM.mdb") Then
      MsgBox("找不到 ICD10_CM.mdb 資料庫")
      ' Under Mono the finalizer of this undisposed form runs during End and crashes on the closed
      ' display connection.
      GC.SuppressFinalize(Me)
      End
    End If

    Me.Text = "ICD-10-CM檢索   Ver:3.14"

    ' Each autocomplete box loads its whole suggestion list once, here at load, so rows added to
    ' the tables later are not suggested until the form is loaded again.
    txtQuery1Auto.AutoCompleteMode = AutoCompleteMode.Suggest
    txtQuery1Auto.AutoCompleteSource = AutoCompleteSource.CustomSource
    txtQuery1Auto.AutoCompleteCustomSource = AutoCompleteBind("1")

    txtQuery2Auto.AutoCompleteMode = AutoCompleteMode.Suggest
    txtQuery2Auto.AutoCompleteSource = AutoCompleteSource.CustomSource
    txtQuery2Auto.AutoCompleteCustomSource = AutoCompleteBind("2")

    txtQuery3Auto.AutoCompleteMode = AutoCompleteMode.Suggest
    txtQuery3Auto.AutoCompleteSource = AutoCompleteSource.CustomSource
    txtQuery3Auto.AutoCompleteCustomSource = AutoCompleteBind("3")

    txtQuery4Auto.AutoCompleteMode = AutoCompleteMode.Suggest
    txtQuery4Auto.AutoCompleteSource = AutoCompleteSource.CustomSource
    txtQuery4Auto.AutoCompleteCustomSource = AutoCompleteBind("4")

    ' Each Auto box is given the same location and size as its plain twin, so either can fill the
    ' same spot in the layout.
    txtQuery1Auto.Location = txtQuery1.Location
    txtQuery2Auto.Location = txtQuery2.Location
    txtQuery3Auto.Location = txtQuery3.Location
    txtQuery4Auto.Location = txtQuery4.Location

    txtQuery1Auto.Size = txtQuery1.Size
    txtQuery2Auto.Size = txtQuery2.Size
    txtQuery3Auto.Size = txtQuery3.Size
    txtQuery4Auto.Size = txtQuery4.Size

    txtQuery1.Font = tagFont
    txtCode1.Font = boldFont
    txtin1.Font = tagFont
    txtex11.Font = tagFont
    txtex21.Font = tagFont
    trvIndex1.Font = tagFont
    txtQuery2.Font = tagFont
    txtCode2.Font = boldFont

    cboCodeFlag1.Font = boldFont
    cboCodeFlag2.Font = boldFont
    cboCodeFlag3.Font = boldFont
    cboCodeFlag4.Font = boldFont

    txtin3.Font = tagFont
    txtex13.Font = tagFont
    txtex23.Font = tagFont
    trvIndex2.Font = tagFont
    txtQuery3.Font = tagFont
    txtCode3.Font = boldFont
    txtin3.Font = tagFont
    txtex13.Font = tagFont
    txtex23.Font = tagFont
    dgvCM2.Font = tagFont
    trvIndex3.Font = tagFont
    txtQuery4.Font = tagFont
    txtCode4.Font = boldFont
    txtin4.Font = tagFont
    txtex14.Font = tagFont
    txtex24.Font = tagFont
    dgvCM4.Font = tagFont
    trvIndex4.Font = tagFont

    txtKeyword.Font = tagFont
    dgvKeyword.Font = tagFont
    dgvKeyword2.Font = tagFont

    Me.AutoSizeMode = Windows.Forms.AutoSizeMode.GrowOnly

    ClearBatchView()
    CreateBatchViewHeader()
  End Sub

  ''' <summary>
  ''' Runs one query chosen by QType, adding the first column of every row, passed through FixNull,
  ''' to a new collection. QType 1 and 3 take only level=0 names from ICD10_idx and ICD10_eidx, 2
  ''' takes all names from ICD10_neo_index, and 4 takes substances from ICD10_drug_index. Any other
  ''' QType leaves Sqlstr empty, and ExecuteReader then throws.
  ''' </summary>
  Private Function AutoCompleteBind(ByVal QType As String) As System.Windows.Forms.AutoCompleteStringCollection
    Dim coll As New AutoCompleteStringCollection
    Dim Sqlstr As String = ""
    Select Case QType
      Case "1"
        Sqlstr = " select name from ICD10_idx where level=0 "
      Case "2"
        Sqlstr = " select name from ICD10_neo_index "
      Case "3"
        Sqlstr = " select name from ICD10_eidx where level=0 "
      Case "4"
        Sqlstr = " select substance from ICD10_drug_index "
    End Select


    ' Each call opens and closes its own connection from cntxt; none is kept on the form.
    Dim cn As OleDbConnection = New OleDbConnection(cntxt)
    Dim cmd As OleDbCommand = New OleDbCommand(Sqlstr, cn)
    cn.Open()
    Dim rd As OleDbDataReader = cmd.ExecuteReader
    Do While (rd.Read)
      coll.Add(FixNull(rd.Item(0)))
    Loop
    rd.Close()
    cmd.Dispose()
    cn.Close()
    cn.Dispose()

    Return coll
  End Function

#Region "Util"
  ''' <summary>
  ''' Looks up the serial of an exact, level-0 name match after FixComark and Trim. Table 1 searches
  ''' ICD10_idx and 2 searches ICD10_eidx. With no match it returns an empty string. autoQuery1 and
  ''' autoQuery3 use the result as a child-node key under a letter root.
  ''' </summary>
  Private Function getSerial(ByVal table As Integer, ByVal text As String) As String
    Dim result As String = ""
    Dim sqlstr As String = ""
    Dim cn As OleDbConnection = New OleDbConnection(cntxt)
    Dim cmd As OleDbCommand = New OleDbCommand()
    Dim dr As OleDbDataReader

    Select Case table
      Case 1

        sqlstr = "select serial from ICD10_idx where name = '" & FixComark(text).Trim & "' and level=0"
      Case 2
        sqlstr = "select serial from ICD10_eidx where name = '" & FixComark(text).Trim & "' and level=0"
    End Select

    cn.Open()
    cmd.Connection = cn
    cmd.CommandType = CommandType.Text
    cmd.CommandText = sqlstr
    dr = cmd.ExecuteReader()

    ' Only the first row is read, so if several level-0 rows share a name, the first serial
    ' returned is used.
    If dr.HasRows = True Then
      dr.Read()
      result = dr(0).ToString()
    End If
    dr.Close()
    cmd.Dispose()
    cn.Close()
    cn.Dispose()
    Return result
  End Function
#End Region

#Region "[Query Page1] ICD-10-CM字母索引檢索"

#Region "關鍵字查詢"
  Private Sub txtQuery1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQuery1.KeyPress
    ' Enter runs the same search as the button. The handler ignores its Nothing arguments.
    If e.KeyChar = vbCr Then
      btnQuery1_Click(Nothing, Nothing)
    End If
  End Sub

  Private Sub txtQuery1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtQuery1.MouseDoubleClick
    txtQuery1.SelectAll()
  End Sub

  Private Sub btnQuery1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery1.Click
    ' With RadioButton1 checked, the search navigates the tree from txtQuery1Auto. Otherwise it
    ' runs a keyword search on txtQuery1.
    If RadioButton1.Checked = True Then
      If Not txtQuery1Auto.Text.Trim = "" Then
        trvIndex1.Nodes.Clear()
        ' Codes 65 to 90 give the letters A to Z. Each root is keyed by its letter and gets one
        ' blank child, so the tree draws it as expandable.
        For i As Integer = 65 To 90
          trvIndex1.Nodes.Add(Chr(i), Chr(i)).Nodes.Add("", "")
        Next
        autoQuery1()
      End If
    Else
      If txtQuery1.Text = "" Then
        MsgBox("請輸入要尋找的資料!")
        txtQuery1.Focus()
      Else
        ' The button, tree, text box and both mode radios stay disabled for the search, so a
        ' second search or a mode switch cannot start mid-query. They are all re-enabled
        ' afterwards.
        btnQuery1.Enabled = False
        Label16.Visible = True
        trvIndex1.Enabled = False
        txtQuery1.Enabled = False
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        ShowWaitGif(PictureBox1, True)
        keyQuery1()
        ShowWaitGif(PictureBox1, False)
        Label16.Visible = False
        btnQuery1.Enabled = True
        trvIndex1.Enabled = True
        txtQuery1.Enabled = True
        RadioButton1.Enabled = True
        RadioButton2.Enabled = True
      End If
    End If
  End Sub


  ''' <summary>
  ''' While showing, the box is resized to the loading image's own size. Hiding leaves the image
  ''' assigned.
  ''' </summary>
  Private Sub ShowWaitGif(ByVal p As PictureBox, ByVal Showtype As Boolean)
    If Showtype = True Then
      p.Visible = True
      p.Image = My.Resources.Resource1.loadingpic
      p.Height = p.Image.Height
      p.Width = p.Image.Width
    Else
      p.Visible = False
    End If
  End Sub

#End Region
#Region "節點查詢"
#End Region
#End Region

  Private Sub btnQuery3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuery3.Click
    ' Same flow as btnQuery1_Click, using RadioButton5, txtQuery3Auto, trvIndex3, Label21 and
    ' PictureBox3, with autoQuery3 and keyQuery3.
    If RadioButton5.Checked = True Then
      If Not txtQuery3Auto.Text.Trim = "" Then
        trvIndex3.Nodes.Clear()
        For i As Integer = 65 To 90
          trvIndex3.Nodes.Add(Chr(i), Chr(i)).Nodes.Add("", "")
        Next
        autoQuery3()
      End If
    Else
      If txtQuery3.Text = "" Then
        MsgBox("請輸入要尋找的資料!")
        txtQuery3.Focus()
      Else
        btnQuery3.Enabled = False
        Label21.Visible = True
        trvIndex3.Enabled = False
        txtQuery3.Enabled = False
        RadioButton5.Enabled = False
        RadioButton6.Enabled = False
        ShowWaitGif(PictureBox3, True)
        keyQuery3()
        ShowWaitGif(PictureBox3, False)
        Label21.Visible = False
        btnQuery3.Enabled = True
        trvIndex3.Enabled = True
        txtQuery3.Enabled = True
        RadioButton5.Enabled = True
        RadioButton6.Enabled = True

      End If
    End If

  End Sub

#Region "Local Function"


  ''' <summary>
  ''' Marks an autocomplete navigation as in progress, then clears AutoFlag1 on any miss. The tree
  ''' is collapsed first, so only the located path ends up expanded.
  ''' </summary>
  Private Sub autoQuery1()
    AutoFlag1 = True

    Dim NodeIndex As Integer
    trvIndex1.CollapseAll()

    Select Case txtQuery1Auto.Text.Length
      Case Is = 0
        txtQuery1Auto.Focus()
      Case Is = 1 '1個字先定位第一層節點
        ' TreeNodeCollection.IndexOfKey ignores case, so typing "a" finds the root keyed "A".
        NodeIndex = trvIndex1.Nodes.IndexOfKey(txtQuery1Auto.Text.Substring(0, 1))

        If NodeIndex = -1 Then
          MsgBox("搜尋不到所輸入資料!")
          AutoFlag1 = False
        Else
          trvIndex1.SelectedNode = trvIndex1.Nodes(NodeIndex)
          trvIndex1.SelectedNode.Expand()
        End If
        trvIndex1.Focus()
      Case Else
        Dim NodeIndex1 As Integer
        ' For input such as "Abscess", the serial comes from getSerial(1, ...) and the root from
        ' the first character "A". The child lookup succeeds only if that root's children are
        ' already keyed by serial. Otherwise only its blank placeholder is there and a miss is
        ' reported.
        Dim SerialNumber As String = getSerial(1, txtQuery1Auto.Text)

        NodeIndex = trvIndex1.Nodes.IndexOfKey(txtQuery1Auto.Text.Substring(0, 1))
        If NodeIndex = -1 Then
          MsgBox("搜尋不到所輸入資料!")
          AutoFlag1 = False
        Else
          ' The letter root stays selected even when the child lookup then fails.
          trvIndex1.SelectedNode = trvIndex1.Nodes(NodeIndex)
          NodeIndex1 = trvIndex1.Nodes(NodeIndex).Nodes.IndexOfKey(SerialNumber)
          If NodeIndex1 = -1 Then
            MsgBox("搜尋不到所輸入資料!")
            AutoFlag1 = False
          Else
            trvIndex1.SelectedNode = trvIndex1.Nodes(NodeIndex).Nodes(NodeIndex1)
            trvIndex1.SelectedNode.Expand()
          End If
        End If
        trvIndex1.Focus()
    End Select
  End Sub

  ''' <summary>
  ''' Mirrors autoQuery1 on trvIndex3, with AutoFlag3 and getSerial(2, ...).
  ''' </summary>
  Private Sub autoQuery3()
    AutoFlag3 = True

    Dim NodeIndex As Integer
    trvIndex3.CollapseAll()

    Select Case txtQuery3Auto.Text.Length
      Case Is = 0
        txtQuery3Auto.Focus()
      Case Is = 1 '1個字先定位第一層節點
        NodeIndex = trvIndex3.Nodes.IndexOfKey(txtQuery3Auto.Text.Substring(0, 1))

        If NodeIndex = -1 Then
          MsgBox("搜尋不到所輸入資料!")
          AutoFlag3 = False
        Else
          trvIndex3.SelectedNode = trvIndex3.Nodes(NodeIndex)
          trvIndex3.SelectedNode.Expand()
        End If
        trvIndex3.Focus()
      Case Else
        Dim NodeIndex1 As Integer
        Dim SerialNumber As String = getSerial(2, txtQuery3Auto.Text)

        NodeIndex = trvIndex3.Nodes.IndexOfKey(txtQuery3Auto.Text.Substring(0, 1))
        If NodeIndex = -1 Then
          MsgBox("搜尋不到所輸入資料!")
          AutoFlag3 = False
        Else
          trvIndex3.SelectedNode = trvIndex3.Nodes(NodeIndex)
          NodeIndex1 = trvIndex3.Nodes(NodeIndex).Nodes.IndexOfKey(SerialNumber)
          If NodeIndex1 = -1 Then
            MsgBox("搜尋不到所輸入資料!")
            AutoFlag3 = False
          Else
            trvIndex3.SelectedNode = trvIndex3.Nodes(NodeIndex).Nodes(NodeIndex1)
            trvIndex3.SelectedNode.Expand()
          End If
        End If
        trvIndex3.Focus()
    End Select
  End Sub


  ''' <summary>
  ''' Splits the trimmed text on single spaces after collapsing runs of spaces. Each word becomes a
  ''' LIKE '%word%' test on [memo], with quotes doubled, and the tests are joined with AND inside
  ''' one pair of parentheses.
  ''' </summary>
  Private Sub keyQuery1()
    trvIndex1.Nodes.Clear()

    Dim memoString As String = ""
    Dim str() As String = CollapseSpaces(CollapseSpaces(txtQuery1.Text.Trim)).Split(CChar(" "))

    For i As Integer = 0 To UBound(str)
      ' A single word closes the parenthesis at once. For "heart failure", the first word opens "(
      ' [memo] like '%heart%' and" and the last closes with "[memo] like '%failure%') ".
      If UBound(str) = 0 Then
        memoString = "( [memo] like '%" & Replace(str(i), "'", "''").Trim() & "%') "
        Exit For
      Else
        If i = 0 Then
          memoString = "( [memo] like '%" & Replace(str(i), "'", "''").Trim() & "%' and "
        ElseIf i <> UBound(str) Then
          memoString += " [memo] like '%" & Replace(str(i), "'", "''").Trim() & "%' and "
        Else
          memoString += " [memo] like '%" & Replace(str(i), "'", "''").Trim() & "%') "
        End If
      End If

    Next

    ' Rows come back ordered by first letter and then name, so AddNodes1 receives the letter
    ' groups in sequence. Of the six selected columns, only the first five are passed on.
    Dim strsql As String = "select distinct left(name,1),serial,name,icdcode,parentid,[level] from ICD10_idx where " _
                          & memoString _
                          & " order by left(name,1),name"
    Dim dt As DataTable = CM.GetData(strsql)

    If dt.Rows.Count <> 0 Then
      ' The tree is initialised before any node is added and sorted only after all rows are in.
      TreeViewinit(trvIndex1)
      For i As Integer = 0 To dt.Rows.Count - 1
        AddNodes1(dt.Rows(i).Item(0).ToString, _
                  dt.Rows(i).Item(1).ToString, _
                  dt.Rows(i).Item(2).ToString, _
                  dt.Rows(i).Item(3).ToString, _
                  dt.Rows(i).Item(4).ToString)
      Next
      TreeViewSort(trvIndex1)
    Else
      ' With no rows, the controls are restored here before the message box, so the form is usable
      ' while it shows. btnQuery1_Click then applies the same settings again.
      ShowWaitGif(PictureBox1, False)
      Label16.Visible = False
      btnQuery1.Enabled = True
      trvIndex1.Enabled = True
      txtQuery1.Enabled = True
      RadioButton1.Enabled = True
      RadioButton2.Enabled = True
      MsgBox("搜尋不到所輸入資料!")
    End If

  End Sub

#End Region

End Class
