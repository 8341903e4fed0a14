Imports fenlaVio.ComponentModel.Editor

Public Class EditorTests

    <Fact>
    Public Sub StringEditorReturnsTheTypedText()
        Dim grid As New GridContext(New Label, "Text")
        Dim title As String = Nothing
        OnNextDialog(Sub(frm)
                         title = frm.Text
                         Find(Of TextBox)(frm, Function(t) t.Name = "txtText").Text = "nuovo"
                         Click(frm, "OK")
                     End Sub)
        Assert.Equal("nuovo", New StringEditor().EditValue(grid, grid, "vecchio"))
        Assert.Equal("Text:", title)

        OnNextDialog(Sub(frm)
                         Find(Of TextBox)(frm, Function(t) t.Name = "txtText").Text = "nuovo"
                         frm.Close()
                     End Sub)
        Assert.Equal("vecchio", New StringEditor().EditValue(grid, grid, "vecchio"))
    End Sub

    <Fact>
    Public Sub FolderEditorReturnsThePickedFolder()
        Dim grid As New GridContext(New Label, "Text")
        Dim folder As String = Path.GetTempPath().TrimEnd("/"c)
        OnNextDialog(Sub(frm) Click(frm, "OK"))
        Assert.Equal(folder, New FolderEditor().EditValue(grid, grid, folder))

        OnNextDialog(Sub(frm) Click(frm, "Cancel"))
        Assert.Equal("vecchio", New FolderEditor().EditValue(grid, grid, "vecchio"))
    End Sub

End Class
