''' <summary>
''' Tests the neoplasm table tab and the drug table tab of the main form. On each tab, selecting a
''' term in the letter tree fills a grid of codes, and choosing a grid cell shows that code and its
''' parents' descriptions. An incomplete code is flagged, and a combo box offers its completions.
''' Each tab can also search by suggestion, which selects one node in the full tree, or by keyword,
''' which rebuilds the tree with only the matching terms.
''' </summary>
Public Class TableTests

    ''' <summary>
    ''' Column header texts of the grid, in column order, so a whole header row can be compared at
    ''' once.
    ''' </summary>
    Private Shared Function Headers(ByVal grid As DataGridView) As List(Of String)
        Return grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText).ToList()
    End Function

    <Fact>
    Public Sub NeoplasmsBrowseFillsGridAndShowsFirstCode()
        Dim form = Shown(3)
        Dim tree = form.trvIndex2
        ' The tree has one root per initial letter, 25 in all, and Y has no node.
        Assert.Equal(25, tree.Nodes.Count)
        Assert.Null(tree.Nodes("Y"))
        tree.Nodes("L").Expand()
        Assert.Equal({"Lip", "Lung"}, Texts(tree.Nodes("L").Nodes))

        ' Selecting a term fills the grid with that term and its sub-terms and shows the first
        ' code of row 0.
        tree.SelectedNode = tree.Nodes("L").Nodes("Lung")
        Assert.Equal({"Neoplasm", "Malignant Primary", "Malignant Secondary", "Ca in situ", "Benign", "Uncertain", "Unspecified Behavior"}, Headers(form.dgvCM2))
        Assert.Equal({"Lung", "upper lobe", "main bronchus"}, Column(form.dgvCM2, 0))
        Assert.Equal("C34.9", form.txtCode2.Text)
        Assert.Contains("C34.9 : Malignant neoplasm of unspecified part of bronchus or lung", form.txtDesc2.Text)
        Assert.Contains("C34 : Malignant neoplasm of bronchus and lung", form.txtDesc2.Text)
        ' C34.9 is flagged as an incomplete code ("＊＊不完整代碼"), and the combo box offers its three
        ' completions.
        Assert.Equal("＊＊不完整代碼", form.labCodeFlag2.Text)
        Assert.Equal({"C34.90", "C34.91", "C34.92"}, form.cboCodeFlag2.Items.Cast(Of String))
        ' Picking index 1, C34.91, replaces the description with that completion's text.
        form.cboCodeFlag2.SelectedIndex = 1
        Assert.StartsWith("Malignant neoplasm of unspecified part of right bronchus or lung", form.txtDesc2.Text)

        ' Column 2 is Malignant Secondary, so C78.0 is shown; column 5 is Uncertain, and D38.1 is
        ' complete, so the flag label is emptied.
        form.dgvCM2.CurrentCell = form.dgvCM2.Rows(0).Cells(2)
        Assert.Equal("C78.0", form.txtCode2.Text)
        form.dgvCM2.CurrentCell = form.dgvCM2.Rows(0).Cells(5)
        Assert.Equal("D38.1", form.txtCode2.Text)
        Assert.Equal("", form.labCodeFlag2.Text)

        tree.Nodes("A").Expand()
        tree.SelectedNode = tree.Nodes("A").Nodes("Acoustic nerve")
        ' An empty cell clears both the code and the description rather than leaving the previous
        ' code shown.
        form.dgvCM2.CurrentCell = form.dgvCM2.Rows(0).Cells(3)
        Assert.Equal("", form.txtCode2.Text)
        Assert.Equal("", form.txtDesc2.Text)
    End Sub

    <Fact>
    Public Sub NeoplasmsSuggestionAndKeyword()
        Dim form = Shown(3)
        form.txtQuery2Auto.Text = "Lung"
        Assert.Empty(Dialogs(AddressOf form.btnQuery2.PerformClick))
        ' A suggestion must match an entry exactly; it then selects that node, whose FullPath is
        ' the letter node followed by the term.
        Assert.Equal("L\Lung", form.trvIndex2.SelectedNode.FullPath)
        form.txtQuery2Auto.Text = "Lymph gland"
        Assert.Equal({"搜尋不到所輸入資料!"}, Dialogs(AddressOf form.btnQuery2.PerformClick))

        ' In keyword mode the tree is rebuilt with only matching terms under their letters, so
        ' "abdominal" leaves just A with "Abdomen, abdominal".
        form.RadioButton4.Checked = True
        form.txtQuery2.Text = "abdominal"
        form.btnQuery2.PerformClick()
        Assert.Equal({"A"}, Texts(form.trvIndex2.Nodes))
        Assert.Equal({"Abdomen, abdominal"}, Texts(form.trvIndex2.Nodes("A").Nodes))
        form.txtQuery2.Text = ""
        ' Empty input shows the "please enter data to search" message, and input that matches
        ' nothing shows the not-found message.
        Assert.Equal({"請輸入要尋找的資料!"}, Dialogs(AddressOf form.btnQuery2.PerformClick))
        form.txtQuery2.Text = "zebra"
        Assert.Equal({"搜尋不到所輸入資料!"}, Dialogs(AddressOf form.btnQuery2.PerformClick))

        ' Button5 clears the keyword box.
        form.Button5.PerformClick()
        Assert.Equal("", form.txtQuery2.Text)
    End Sub

    <Fact>
    Public Sub DrugsBrowseFillsGridAndLooksUpCodesWithoutTheirDash()
        Dim form = Shown(4)
        Dim tree = form.trvIndex4
        ' Roots for digit-initial terms come before letter roots.
        Assert.Equal({"1", "2", "4", "5", "8", "A"}, Texts(tree.Nodes).Take(6))
        tree.Nodes("A").Expand()
        ' Children keep their stored order rather than alphabetical order: Aspirin sits between
        ' the two "Acet" terms.
        Assert.Equal({"Acetaminophen", "Aspirin", "Acetylsalicylic acid (salts)"}, Texts(tree.Nodes("A").Nodes))
        tree.Nodes("4").Expand()
        Assert.Equal({"4-Aminophenol derivatives"}, Texts(tree.Nodes("4").Nodes))

        ' Row 0's first code, T39.011 from the accidental-poisoning column, is shown on selection.
        tree.SelectedNode = tree.Nodes("A").Nodes("Acetylsalicylic acid (salts)")
        Assert.Equal({"Substance", "Poisoning, Accidental (Unintentional)", "Poisoning, Intentional Self-Harm", "Poisoning, Assault", "Poisoning, Undetermined", "Adverse Effect", "Underdosing"}, Headers(form.dgvCM4))
        Assert.Equal({"Acetylsalicylic acid (salts)", "enteric coated"}, Column(form.dgvCM4, 0))
        Assert.Equal("T39.011", form.txtCode4.Text)
        Assert.Contains("T39.011 : Poisoning by aspirin, accidental (unintentional)", form.txtDesc4.Text)
        Assert.Contains("T39.0 : Poisoning by, adverse effect of and underdosing of salicylates", form.txtDesc4.Text)
        ' The completions add a seventh character, A or D, to T39.011.
        Assert.Equal({"T39.011A", "T39.011D"}, form.cboCodeFlag4.Items.Cast(Of String))

        ' Row 1 is the enteric-coated entry; column 5 is Adverse Effect, giving T39.015, and
        ' completion 0, T39.015A, is described as the initial encounter.
        form.dgvCM4.CurrentCell = form.dgvCM4.Rows(1).Cells(5)
        Assert.Equal("T39.015", form.txtCode4.Text)
        form.cboCodeFlag4.SelectedIndex = 0
        Assert.StartsWith("Adverse effect of aspirin, initial encounter", form.txtDesc4.Text)
    End Sub

    <Fact>
    Public Sub DrugsSuggestionAndKeyword()
        Dim form = Shown(4)
        form.txtQuery4Auto.Text = "4-Aminophenol derivatives"
        Assert.Empty(Dialogs(AddressOf form.btnQuery4.PerformClick))
        Assert.Equal("4\4-Aminophenol derivatives", form.trvIndex4.SelectedNode.FullPath)
        form.txtQuery4Auto.Text = "Aspirin"
        form.btnQuery4.PerformClick()
        ' A suggestion hit keeps the full tree, so A still holds all three of its terms.
        Assert.Equal({"Acetaminophen", "Aspirin", "Acetylsalicylic acid (salts)"}, Texts(form.trvIndex4.Nodes("A").Nodes))
        form.txtQuery4Auto.Text = "Zinc"
        Assert.Equal({"搜尋不到所輸入資料!"}, Dialogs(AddressOf form.btnQuery4.PerformClick))

        form.RadioButton8.Checked = True
        form.txtQuery4.Text = "acet"
        form.btnQuery4.PerformClick()
        Assert.Equal({"A"}, Texts(form.trvIndex4.Nodes))
        ' The lower-case input "acet" matches the capitalised terms starting with "Acet" but not
        ' Aspirin.
        Assert.Equal({"Acetaminophen", "Acetylsalicylic acid (salts)"}, Texts(form.trvIndex4.Nodes("A").Nodes))
        form.txtQuery4.Text = ""
        Assert.Equal({"請輸入要尋找的資料!"}, Dialogs(AddressOf form.btnQuery4.PerformClick))
        form.txtQuery4.Text = "zebra"
        Assert.Equal({"搜尋不到所輸入資料!"}, Dialogs(AddressOf form.btnQuery4.PerformClick))

        ' Button6 clears the keyword box.
        form.Button6.PerformClick()
        Assert.Equal("", form.txtQuery4.Text)
    End Sub

End Class
