<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainTests
    <Fact>
    Public Sub MainWindowLoadsWithItsControlsAndIcon()
        Dim main = UpdatesPack.My.Forms.Main
        Assert.Equal("Updates Pack", main.Text)
        Assert.NotSame(New Windows.Forms.Form().Icon, main.Icon)
        Assert.Equal("Check for Updates", main.CheckButton.Text)
        Assert.Contains(main.programslist, main.Controls.Cast(Of Object))
    End Sub

    <Fact>
    Public Sub UpdateFormWritesTheLinkedFileIntoTheChosenFolderAndCloses()
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim source = Path.Combine(dir, "source.bin")
        Dim bytes = New Byte() {0, 1, 2, 250, 251, 252}
        File.WriteAllBytes(source, bytes)
        Dim main = UpdatesPack.My.Forms.Main
        main.link = New Uri(source).AbsoluteUri
        main.save = Directory.CreateDirectory(Path.Combine(dir, "chosen")).FullName
        main.fname = "program.zip"

        Dim dialog = UpdatesPack.My.Forms.updateform
        dialog.ShowDialog()
        Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(main.save, "program.zip")))
    End Sub
End Class
