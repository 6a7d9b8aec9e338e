''' <summary>
''' Drives the diagnosis index tab (1) and the external-cause index tab (2). Each tab has a tree
''' whose root nodes are found by letter key. A node gains its children one level at a time as it is
''' expanded, and selecting a node fills the code, description, inclusion, flag and completion
''' controls. Each tab also checks a search in two modes. A suggestion search selects a matching
''' term or letter node in the full tree. A keyword search rebuilds the tree from the matching
''' entries, placed under their parents and found by numeric key. Message boxes are captured through
''' Dialogs.
''' </summary>
Public Class IndexTests

    Private Shared Function Child(ByVal node As TreeNode, ByVal text As String) As TreeNode
        ' Single fails the test when no child, or more than one, has the text, so it also guards
        ' against duplicated entries.
        Return node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = text)
    End Function

    <Fact>
    Public Sub DiseasesBrowseExpandsOneLevelAtATimeAndShowsDetail()
        Dim form = Shown(1)
        Dim tree = form.trvIndex1
        ' There are 26 root nodes before anything is expanded.
        Assert.Equal(26, tree.Nodes.Count)
        tree.Nodes("A").Expand()
        Dim asthma = Child(tree.Nodes("A"), "Asthma, asthmatic (bronchial) (catarrh) (spasmodic)")
        Assert.Equal(Color.Red, asthma.ForeColor)
        ' Before it is expanded the node holds a single child, which lets it be expanded. After
        ' Expand it holds the two real children.
        Assert.Equal(1, asthma.Nodes.Count)
        asthma.Expand()
        Assert.Equal({"with", "mild intermittent"}, Texts(asthma.Nodes))
        Assert.NotEqual(Color.Red, asthma.Nodes(0).ForeColor)
        Assert.Equal(Color.Red, asthma.Nodes(1).ForeColor)

        tree.Nodes("D").Expand()
        Dim diabetes = tree.Nodes("D").Nodes(0)
        diabetes.Expand()
        Child(diabetes, "type 2").Expand()
        Dim withNode = Child(Child(diabetes, "type 2"), "with")
        withNode.Expand()
        Assert.Equal({"hyperglycemia", "hyperosmolarity", "hypoglycemia"}, Texts(withNode.Nodes))

        tree.SelectedNode = Child(withNode, "hyperglycemia")
        ' The chosen entry's full code goes to txtCode1. txtDesc1 lists that code's description
        ' and also its parent code's, each as "code : text".
        Assert.Equal("E11.65", form.txtCode1.Text)
        Assert.Contains("E11.65 : Type 2 diabetes mellitus with hyperglycemia", form.txtDesc1.Text)
        Assert.Contains("E11.6 : Type 2 diabetes mellitus with other specified complications", form.txtDesc1.Text)
        Assert.StartsWith("E11 : diabetes (mellitus)", form.txtin1.Text)
        Assert.Equal("", form.labCodeFlag1.Text)

        ' A code that still needs further characters sets the incomplete flag and enables the
        ' completion box with its full codes. Picking one of them replaces the description.
        tree.SelectedNode = Child(withNode, "hypoglycemia")
        Assert.Equal("＊＊不完整代碼", form.labCodeFlag1.Text)
        Assert.True(form.cboCodeFlag1.Enabled)
        Assert.Equal({"E11.641", "E11.649"}, form.cboCodeFlag1.Items.Cast(Of String))
        form.cboCodeFlag1.SelectedIndex = 1
        Assert.StartsWith("Type 2 diabetes mellitus with hypoglycemia without coma", form.txtDesc1.Text)

        tree.SelectedNode = Child(withNode, "hyperosmolarity")
        ' Label27 is shown with "CC" only for this entry among the ones selected here.
        Assert.Equal("CC", form.Label27.Text)
        Assert.True(form.Label27.Visible)

        ' A name written with non-breaking spaces around 'with' is listed once.
        tree.Nodes("H").Expand()
        Dim hypertension = tree.Nodes("H").Nodes(1)
        hypertension.Expand()
        ' The single child's text keeps its non-breaking spaces (ChrW(160)), and a second copy
        ' written with plain spaces would make this list longer.
        Assert.Equal({ChrW(160) & "with" & ChrW(160) & "heart involvement"}, Texts(hypertension.Nodes))
    End Sub

    <Fact>
    Public Sub DiseasesSuggestionSelectsTermOrLetterAndTellsWhenMissing()
        Dim form = Shown(1)
        form.txtQuery1Auto.Text = "Asthma, asthmatic (bronchial) (catarrh) (spasmodic)"
        ' An exact term match selects and expands that node without any message.
        Assert.Empty(Dialogs(AddressOf form.btnQuery1.PerformClick))
        Dim selected = form.trvIndex1.SelectedNode
        Assert.Equal("Asthma, asthmatic (bronchial) (catarrh) (spasmodic)", selected.Text)
        Assert.True(selected.IsExpanded)
        Assert.Equal({"with", "mild intermittent"}, Texts(selected.Nodes))

        form.txtQuery1Auto.Text = "h"
        ' A single letter, even in lower case, selects and expands that letter's root node.
        form.btnQuery1.PerformClick()
        Assert.Equal("H", form.trvIndex1.SelectedNode.Text)
        Assert.True(form.trvIndex1.SelectedNode.IsExpanded)
        Assert.Equal(2, form.trvIndex1.SelectedNode.Nodes.Count)

        form.txtQuery1Auto.Text = "Zebra stripes"
        Assert.Equal({"搜尋不到所輸入資料!"}, Dialogs(AddressOf form.btnQuery1.PerformClick))
        form.txtQuery1Auto.Text = " "
        ' A blank query shows no message, unlike an unknown term.
        Assert.Empty(Dialogs(AddressOf form.btnQuery1.PerformClick))

        form.Button3.PerformClick()
        Assert.Equal("", form.txtQuery1Auto.Text)
    End Sub

    <Fact>
    Public Sub DiseasesKeywordBuildsTreeOfMatchesUnderTheirParents()
        Dim form = Shown(1)
        form.RadioButton2.Checked = True
        form.txtQuery1.Text = "hyperglycemia"
        Assert.Empty(Dialogs(AddressOf form.btnQuery1.PerformClick))
        Dim tree = form.trvIndex1
        ' Only the letters that hold a match are kept as roots. Nodes are keyed by entry number,
        ' and FullPath uses the tree's backslash separator, so Find("12", True) locates the match
        ' with all its ancestors above it.
        Assert.Equal({"D", "H"}, Texts(tree.Nodes))
        Dim path = tree.Nodes.Find("12", True).Single().FullPath
        Assert.Equal("D\Diabetes, diabetic (mellitus) (sugar)\type 2\with\hyperglycemia", path)
        form.txtQuery1.Text = "asthmatic with"
        ' Several words are matched together; here they bring the entry and both of its children.
        form.btnQuery1.PerformClick()
        Assert.Equal({"with", "mild intermittent"}, Texts(tree.Nodes("A").Nodes(0).Nodes))

        form.txtQuery1.Text = ""
        Assert.Equal({"請輸入要尋找的資料!"}, Dialogs(AddressOf form.btnQuery1.PerformClick))
        form.txtQuery1.Text = "zebra"
        Assert.Equal({"搜尋不到所輸入資料!"}, Dialogs(AddressOf form.btnQuery1.PerformClick))
        ' A keyword search that finds nothing still leaves the button and text box enabled.
        Assert.True(form.btnQuery1.Enabled)
        Assert.True(form.txtQuery1.Enabled)
    End Sub

    <Fact>
    Public Sub ExternalCausesBrowseSuggestionAndKeyword()
        Dim form = Shown(2)
        Dim tree = form.trvIndex3
        tree.Nodes("W").Expand()
        Dim walked = tree.Nodes("W").Nodes(0)
        walked.Expand()
        Assert.Equal({"with", "furniture", "wall"}, Texts(walked.Nodes))
        Child(walked, "with").Expand()
        tree.SelectedNode = Child(Child(walked, "with"), "subsequent fall")
        Assert.Equal("W18.09", form.txtCode3.Text)
        Assert.Equal("＊＊不完整代碼", form.labCodeFlag3.Text)
        ' One completion is offered for the incomplete code.
        Assert.Equal({"W18.09XA"}, form.cboCodeFlag3.Items.Cast(Of String))

        form.txtQuery3Auto.Text = "Foreign body"
        form.btnQuery3.PerformClick()
        Assert.Equal("Foreign body", tree.SelectedNode.Text)
        tree.SelectedNode = tree.SelectedNode.Nodes(0)
        Assert.Equal("aspiration", tree.SelectedNode.Text)
        ' An entry that points to two codes shows both descriptions, and its completions are
        ' gathered from both codes.
        Assert.Contains("T17 : Foreign body in respiratory tract", form.txtDesc3.Text)
        Assert.Contains("T18 : Foreign body in alimentary tract", form.txtDesc3.Text)
        Assert.Equal({"T17.0XXA", "T18.0XXA"}, form.cboCodeFlag3.Items.Cast(Of String))

        form.RadioButton6.Checked = True
        form.txtQuery3.Text = "subsequent fall"
        form.btnQuery3.PerformClick()
        Assert.Equal("W\Walked into stationary object (any)\with\subsequent fall", tree.Nodes.Find("9", True).Single().FullPath)
        form.txtQuery3.Text = "walked"
        form.btnQuery3.PerformClick()
        Assert.Equal({"with", "furniture", "wall"}, Texts(tree.Nodes("W").Nodes(0).Nodes))
        ' An entry whose parent cannot be placed is left out; the other matches are shown.
        form.txtQuery3.Text = "cold"
        form.btnQuery3.PerformClick()
        ' Entry 4 is placed with its full ancestry, while entry 13 is absent from every level of
        ' the tree.
        Assert.Equal("A\Accident (to)\caused by, due to\cold, excessive", tree.Nodes.Find("4", True).Single().FullPath)
        Assert.Empty(tree.Nodes.Find("13", True))
        form.txtQuery3.Text = "zebra"
        Assert.Equal({"搜尋不到所輸入資料!"}, Dialogs(AddressOf form.btnQuery3.PerformClick))

        form.Button4.PerformClick()
        Assert.Equal("", form.txtQuery3.Text)
    End Sub

    <Fact>
    Public Sub RightClickCopiesSelectedDescription()
        Dim form = Shown(1)
        form.trvIndex1.Nodes("H").Expand()
        form.trvIndex1.SelectedNode = form.trvIndex1.Nodes("H").Nodes(0)
        form.txtDesc1.Select(0, 5)
        ' The description's first five characters are selected before the right button goes down.
        ' The clipboard is then expected to hold exactly five characters, the code "R73.9".
        Raise(form.txtDesc1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
        Assert.Equal("R73.9", Clipboard.GetText())
    End Sub

End Class
