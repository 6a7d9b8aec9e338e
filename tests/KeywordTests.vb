''' <summary>
''' Drives the main form's two code-search tabs through simulated button and cell clicks and checks
''' the grid, the radio buttons and the message dialogs they produce. One tab lists complete codes
''' whose English description holds every typed word. The other tab lists the complete codes under a
''' three-character category and adds radio buttons that narrow that list. ContentTests opens the
''' detail dialog, frmContent, directly and checks its text, formatting and CC/MCC label.
''' </summary>
Public Class KeywordTests

    <Fact>
    Public Sub CodeKeywordSearchListsCompleteCodesHoldingEveryWord()
        Dim form = Shown()
        ' The two spaces between the words still give a result, so repeated whitespace does not
        ' produce an empty search word that would fail to match.
        form.txtKeyword.Text = "diabetes  hyperosmolarity"
        Assert.Empty(Dialogs(AddressOf form.btnKeyword.PerformClick))
        ' E11.0's description also contains both words (see ContentTests), yet only E11.00 and
        ' E11.01 are listed, so categories without a complete code are left out.
        Assert.Equal({"E11.00", "E11.01"}, Column(form.dgvKeyword, 0))
        Assert.Equal("CM碼", form.dgvKeyword.Columns(0).HeaderText)
        Assert.Equal("英文說明", form.dgvKeyword.Columns(1).HeaderText)
        Assert.True(Fits(form.dgvKeyword))

        ' Clicking the code cell of row 1 opens exactly one detail dialog whose text begins with
        ' the code on its own line, followed by the "code : description" header.
        Dim opened = Dialogs(Sub() ClickCell(form.dgvKeyword, 1, 0), AddressOf Content)
        Assert.Single(opened)
        Assert.StartsWith("E11.01" & vbLf & "E11.01 : Type 2 diabetes mellitus with hyperosmolarity with coma", opened(0))
        ' Clicking the description column opens no dialog, so only the code column leads to the
        ' detail view.
        Assert.Empty(Dialogs(Sub() ClickCell(form.dgvKeyword, 1, 1), AddressOf Content))

        ' Button7 resets the tab: it clears both the keyword box and the grid.
        form.Button7.PerformClick()
        Assert.Equal("", form.txtKeyword.Text)
        Assert.Equal(0, form.dgvKeyword.Rows.Count)
    End Sub

    <Fact>
    Public Sub CodeKeywordStarListsEveryCompleteCodeAndBadInputIsTold()
        Dim form = Shown()
        form.txtKeyword.Text = "*"
        form.btnKeyword.PerformClick()
        Dim codes = Column(form.dgvKeyword, 0)
        Assert.Contains("E11.9", codes)
        ' "*" lists every complete code, but the category E11 itself is left out.
        Assert.DoesNotContain("E11", codes)
        ' The order is ordinal, character by character: "E11.641" comes before "E11.65" because
        ' '4' is less than '5' at the sixth character.
        Assert.Equal(codes.OrderBy(Function(c) c, StringComparer.Ordinal).ToList(), codes)

        form.txtKeyword.Text = "  "
        ' Whitespace-only input counts as empty and shows a single "please enter a keyword"
        ' message.
        Assert.Equal({"請輸入要查詢的關鍵字"}, Dialogs(AddressOf form.btnKeyword.PerformClick))
        form.txtKeyword.Text = "diabetes zebra"
        ' "zebra" matches nothing, and because every word must match, the whole search returns
        ' nothing and reports no data found.
        Assert.Equal({"找不到要查詢的資料"}, Dialogs(AddressOf form.btnKeyword.PerformClick))
    End Sub

    <Fact>
    Public Sub FirstThreeCharactersListCategoryWithOneRadioButtonPerPrefix()
        Dim form = Shown(5)
        form.txtKeyword2.Text = "E11"
        form.btnKeyword2.PerformClick()
        ' Every complete code under category E11 is listed, in order.
        Assert.Equal({"E11.00", "E11.01", "E11.641", "E11.649", "E11.65", "E11.69", "E11.9"}, Column(form.dgvKeyword2, 0))
        Assert.Equal("英文說明", form.dgvKeyword2.Columns(1).HeaderText)
        Assert.True(Fits(form.dgvKeyword2))
        Dim radios = form.TabPage6.Controls.OfType(Of RadioButton).Select(Function(r) r.Text).ToList()
        ' Each radio button is a code's first five characters: E11.00 and E11.01 share E11.0,
        ' E11.641 through E11.69 share E11.6, and E11.9 stands alone, so three buttons appear and
        ' none repeats.
        Assert.Equal({"E11.0", "E11.6", "E11.9"}, radios)

        form.TabPage6.Controls.OfType(Of RadioButton).Single(Function(r) r.Text = "E11.6").PerformClick()
        Assert.Equal({"E11.641", "E11.649", "E11.65", "E11.69"}, Column(form.dgvKeyword2, 0))
        Assert.True(Fits(form.dgvKeyword2))

        ' Row indices follow the filtered list, so row 2 is now E11.65 and not an entry from the
        ' full E11 list.
        Dim opened = Dialogs(Sub() ClickCell(form.dgvKeyword2, 2, 0), AddressOf Content)
        Assert.StartsWith("E11.65" & vbLf & "E11.65 : ", opened.Single())

        form.txtKeyword2.Text = "J45"
        form.btnKeyword2.PerformClick()
        radios = form.TabPage6.Controls.OfType(Of RadioButton).Select(Function(r) r.Text).ToList()
        ' A new search replaces the earlier radio buttons rather than adding to them, so only
        ' J45's prefixes remain.
        Assert.Equal({"J45.2", "J45.9"}, radios)

        ' Button8 clears the text box and the grid, and also removes the radio buttons.
        form.Button8.PerformClick()
        Assert.Equal("", form.txtKeyword2.Text)
        Assert.Equal(0, form.dgvKeyword2.Rows.Count)
        Assert.Empty(form.TabPage6.Controls.OfType(Of RadioButton))
    End Sub

    <Fact>
    Public Sub FirstThreeCharactersStarHasNoRadioButtonsAndBadInputIsTold()
        Dim form = Shown(5)
        form.txtKeyword2.Text = "*"
        form.btnKeyword2.PerformClick()
        Assert.Contains("J45.909", Column(form.dgvKeyword2, 0))
        ' "*" lists codes from every category but creates no radio buttons.
        Assert.Empty(form.TabPage6.Controls.OfType(Of RadioButton))

        form.txtKeyword2.Text = " "
        Assert.Equal({"請輸入要查詢的關鍵字"}, Dialogs(AddressOf form.btnKeyword2.PerformClick))
        form.txtKeyword2.Text = "Z99"
        Assert.Equal({"找不到要查詢的資料"}, Dialogs(AddressOf form.btnKeyword2.PerformClick))
    End Sub

End Class

Public Class ContentTests

    <Fact>
    Public Sub DetailShowsCodeItsParentsNotesAndCcMcc()
        ' icdCode is set in the initializer, before Show, and the text boxes are checked straight
        ' after Show.
        Dim dlg As New frmContent With {.icdCode = "E11.01"}
        dlg.Show()
        Assert.Equal("E11.01", dlg.txtCode1.Text)
        Dim text = dlg.txtDesc1.Text
        Assert.Contains("E11.01 : Type 2 diabetes mellitus with hyperosmolarity with coma", text)
        Assert.Contains("E11.0 : Type 2 diabetes mellitus with hyperosmolarity", text)
        Assert.Contains("E11 : Type 2 diabetes mellitus", text)
        ' Only the code and its ancestors E11.0 and E11 appear; the sibling E11.00 does not.
        Assert.DoesNotContain("E11.00", text)
        Assert.DoesNotContain("|", text)

        ' Headers bold, lines that began with | blue italic, other notes plain.
        Dim at = Function(s As String) As RichTextBox
                     ' Selects the first occurrence of the phrase, so SelectionFont and
                     ' SelectionColor on the returned box describe that range; each phrase tested
                     ' must first occur in the place meant.
                     dlg.txtDesc1.Select(text.IndexOf(s), s.Length)
                     Return dlg.txtDesc1
                 End Function
        Assert.True(at("E11 : Type 2 diabetes mellitus").SelectionFont.Bold)
        Assert.Equal(Color.Blue, at("insulin (Z79.4)").SelectionColor)
        Assert.True(at("insulin (Z79.4)").SelectionFont.Italic)
        Assert.Equal(Color.Black, at("Use additional code").SelectionColor)
        Assert.False(at("Use additional code").SelectionFont.Bold)

        ' Notes that come from the category carry its code as a "E11 : " prefix.
        Assert.StartsWith("E11 : diabetes (mellitus) due to insulin secretory defect", dlg.txtin1.Text)
        Assert.StartsWith("E11 : diabetes mellitus due to underlying condition", dlg.txtex11.Text)
        ' E11.01 is labelled MCC in blue; J45.22 below gives CC in black, so the label's colour
        ' depends on which of the two it shows.
        Assert.Equal("MCC", dlg.Label4.Text)
        Assert.Equal(Color.Blue, dlg.Label4.ForeColor)
        dlg.Close()

        dlg = New frmContent With {.icdCode = "J45.22"}
        dlg.Show()
        ' J45.22's note comes from its category J45 and carries the "J45 : " prefix.
        Assert.StartsWith("J45 : asthma with chronic obstructive pulmonary disease", dlg.txtex21.Text)
        Assert.Equal("CC", dlg.Label4.Text)
        Assert.Equal(Color.Black, dlg.Label4.ForeColor)
        dlg.Close()
    End Sub

End Class
