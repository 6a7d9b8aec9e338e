<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithItsSuggestionLists()
        Dim form = Shown()
        Assert.Equal("ICD-10-CM檢索   Ver:3.14", form.Text)
        ' The window title carries the version text, and the main form has seven tabs.
        Assert.Equal(7, form.tabControl1.TabCount)
        ' Each of the four search tabs' suggestion boxes is already filled when the form is shown;
        ' "type 2" is checked to be absent from the first box's suggestions.
        Assert.Contains("Diabetes, diabetic (mellitus) (sugar)", form.txtQuery1Auto.AutoCompleteCustomSource.Cast(Of String))
        Assert.DoesNotContain("type 2", form.txtQuery1Auto.AutoCompleteCustomSource.Cast(Of String))
        Assert.Contains("Lung", form.txtQuery2Auto.AutoCompleteCustomSource.Cast(Of String))
        Assert.Contains("Foreign body", form.txtQuery3Auto.AutoCompleteCustomSource.Cast(Of String))
        Assert.Contains("4-Aminophenol derivatives", form.txtQuery4Auto.AutoCompleteCustomSource.Cast(Of String))
    End Sub

End Class
