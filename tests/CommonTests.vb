''' <summary>
''' Drives the main form's common-diagnosis tab (index 6) as a user would, using the helper module's
''' Shown, Raise, Choose and Dialogs. Choosing the outpatient or inpatient button, then a
''' department, sub-department and item, fills DataGridView2 and the status label, and clicking a
''' grid cell may open a content window. F5 and Button2 search, F2 opens a selection window whose
''' button shows a list window, and F1 shows a help picture. Each modal window is read and closed by
''' Dialogs, so a test never blocks on one.
''' </summary>
Public Class CommonTests

    ''' <summary>A user's first click on a list: it takes the focus, then opens.</summary>
    Private Shared Sub Choose(ByVal box As ComboBox, ByVal item As String)
        ' The enter comes first, as with a real click, so whatever the form does on gaining focus
        ' has run before the selection changes.
        Raise(box, "OnEnter", EventArgs.Empty)
        box.SelectedItem = item
    End Sub

    <Fact>
    Public Sub OutpatientDepartmentSubDepartmentAndItemFillTheGrid()
        Dim form = Shown(6)
        ' Checking the outpatient button is what makes the department box visible.
        form.Rab9.Checked = True
        Assert.True(form.ComboBox1.Visible)
        Choose(form.ComboBox1, "內科")
        Assert.True(form.ComboBox3.Visible)
        Assert.True(form.ComboBox2.Visible)
        Raise(form.ComboBox3, "OnEnter", EventArgs.Empty)
        ' OrderBy on x <> "請選擇" puts the placeholder first (False sorts before True) and keeps the
        ' other items in the box's own order, because OrderBy is stable.
        Assert.Equal({"請選擇", "心臟內科", "新陳代謝科", "胸腔內科"}, form.ComboBox3.Items.Cast(Of String).OrderBy(Function(x) x <> "請選擇"))
        form.ComboBox3.SelectedItem = "新陳代謝科"
        ' Choosing the item is enough to search: no button is pressed before the grid is read.
        Choose(form.ComboBox2, "250.00")
        Assert.Equal({"E11.65", "E11.9"}, Column(form.DataGridView2, 0))
        Assert.Equal("Type 2 diabetes mellitus with hyperglycemia", form.DataGridView2.Rows(0).Cells(1).Value)
        Assert.Equal("搜尋完畢,共有: 2 筆", form.ToolStripStatusLabel1.Text)
        Assert.Equal(Color.Blue, form.ToolStripStatusLabel1.ForeColor)

        ' A click on row 1, column 1 opens exactly one content window. Content reads its code and
        ' description, joined by a line feed.
        Dim opened = Dialogs(Sub() ClickCell(form.DataGridView2, 1, 1), AddressOf Content)
        Assert.StartsWith("E11.9" & vbLf & "E11.9 : Type 2 diabetes mellitus without complications", opened.Single())
        ' A click in column 0 opens no window.
        Assert.Empty(Dialogs(Sub() ClickCell(form.DataGridView2, 1, 0), AddressOf Content))

        ' Leaving the tab and coming back resets it: the button is unchecked, the department box
        ' is hidden and the grid is emptied.
        form.tabControl1.SelectedIndex = 0
        form.tabControl1.SelectedIndex = 6
        Assert.False(form.Rab9.Checked)
        Assert.False(form.ComboBox1.Visible)
        Assert.Equal(0, form.DataGridView2.Rows.Count)
    End Sub

    <Fact>
    Public Sub InpatientItemsF5AndEmptyResults()
        Dim form = Shown(6)
        ' F5 with nothing chosen shows one message box, whose text Dialogs reads from its
        ' msgbox_text field.
        Assert.Equal({"請選擇選項"}, Dialogs(Sub() Raise(form, "OnKeyDown", New KeyEventArgs(Keys.F5))))

        form.Rab10.Checked = True
        Choose(form.ComboBox1, "外科")
        ' This department has no sub-department box, so the items are listed when ComboBox2 is
        ' clicked.
        Assert.False(form.ComboBox3.Visible)
        Raise(form.ComboBox2, "OnClick", EventArgs.Empty)
        Assert.Equal({"請選擇", "Acute appendicitis", "Cholelithiasis"}, form.ComboBox2.Items.Cast(Of String).OrderBy(Function(x) x <> "請選擇"))
        Raise(form, "OnKeyDown", New KeyEventArgs(Keys.F5))
        Assert.Equal({"K35.80", "K80.20"}, Column(form.DataGridView2, 0))
        ' Changing the item re-runs the search on its own, narrowing the grid from two rows to
        ' one.
        form.ComboBox2.SelectedItem = "Cholelithiasis"
        Assert.Equal({"K80.20"}, Column(form.DataGridView2, 0))

        Choose(form.ComboBox1, "眼科")
        form.Button2.PerformClick()
        ' A search with no rows turns the status label red. A search with rows turns it blue.
        Assert.Equal(0, form.DataGridView2.Rows.Count)
        Assert.Equal("搜尋無資料....", form.ToolStripStatusLabel1.Text)
        Assert.Equal(Color.Red, form.ToolStripStatusLabel1.ForeColor)
    End Sub

    <Fact>
    Public Sub F2ListsCommonDiagnosesOfTheChosenSetting()
        Dim form = Shown()
        Dim pressF2 = Function() As Selfrom
                          Raise(form, "OnKeyDown", New KeyEventArgs(Keys.F2))
                          ' F2 is handled without a modal loop, so the selection window is already
                          ' open when Raise returns. Single fails the test if none or several are
                          ' open.
                          Return Application.OpenForms.OfType(Of Selfrom).Single()
                      End Function
        ' The list's codes, and whether its columns fit their text.
        Dim list = Function(f As Form) String.Join(",", Column(DirectCast(f, FrmAllSee).DataGridView1, 0)) & "," & Fits(DirectCast(f, FrmAllSee).DataGridView1)

        Dim sel = pressF2()
        sel.Rab1.Checked = True
        Assert.Equal({"E11.65,E11.9,I10,I10,J06.9,J45.909,True"}, Dialogs(AddressOf sel.Button1.PerformClick, list))
        Assert.True(sel.IsDisposed)
        sel = pressF2()
        sel.Rab2.Checked = True
        Assert.Equal({"I10,I21.4,J18.9,J45.901,K35.80,K80.20,True"}, Dialogs(AddressOf sel.Button1.PerformClick, list))
        ' Checking outpatient again after inpatient must give the first list again: the list is
        ' rebuilt, not added to.
        sel = pressF2()
        sel.Rab1.Checked = True
        Assert.Equal({"E11.65,E11.9,I10,I10,J06.9,J45.909,True"}, Dialogs(AddressOf sel.Button1.PerformClick, list))
        sel = pressF2()
        ' Button2 opens no list and closes the selection window, even with no button checked.
        Assert.Empty(Dialogs(AddressOf sel.Button2.PerformClick, list))
        Assert.True(sel.IsDisposed)
    End Sub

    <Fact>
    Public Sub F1ShowsTheHelpPicture()
        Dim form = Shown()
        Dim opened = Dialogs(Sub() Raise(form, "OnKeyDown", New KeyEventArgs(Keys.F1)),
                             Function(f) DirectCast(f, frmImage).PictureBox1.Image.Size.ToString())
        ' The image is compared by size only, against the image resource it is expected to show.
        Assert.Equal({Global.ICD10_CM.My.Resources.Resource1.CM.Size.ToString()}, opened)
    End Sub

End Class
