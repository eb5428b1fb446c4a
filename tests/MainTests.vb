<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class MainTests
    Private Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    <Fact>
    Public Sub MainWindowLoadsWithItsControlsAndIcon()
        Dim main = UpdatesPack.My.Forms.Main
        Assert.Equal("Updates Pack", main.Text)
        Assert.NotSame(New Windows.Forms.Form().Icon, main.Icon)
        Assert.Equal("Check for Updates", main.CheckButton.Text)
        Assert.Contains(main.programslist, main.Controls.Cast(Of Object))
    End Sub

    <Fact>
    Public Sub CheckListsTheProgramsAndChoosingOneShowsItsDetails()
        Dim dir = NewFolder()
        Dim icon = Path.Combine(dir, "icon.png")
        Using bitmap As New Drawing.Bitmap(4, 4)
            bitmap.Save(icon)
        End Using
        Dim iconUrl = New Uri(icon).AbsoluteUri
        Dim programs = Path.Combine(dir, "programs")
        File.WriteAllLines(programs, {
            "First", "First's description", "1.0", "file:///first.zip", "first.zip", iconUrl,
            "Second", "Second's description", "2.5", "file:///second.zip", "second.zip", iconUrl,
            "Third", "Third's description", "3.1", "file:///third.zip", "third.zip", iconUrl})
        UpdatesPack.My.Settings.Item("ProgramsUrl") = New Uri(programs).AbsoluteUri
        Dim main = UpdatesPack.My.Forms.Main

        main.Show()
        main.CheckButton.PerformClick()
        Assert.Equal({"First", "Second", "Third"}, main.programslist.Items.Cast(Of String))
        Assert.Equal(File.ReadAllText(programs), File.ReadAllText(Path.Combine(Windows.Forms.Application.StartupPath, "data.txt")))

        main.programslist.SelectedIndex = 1
        Assert.Equal("Second's description", main.desctext.Text)
        Assert.Equal("Latest Build: 2.5", main.latestbuildlabel.Text)
        Assert.Equal("file:///second.zip", main.link)
        Assert.Equal("second.zip", main.fname)
        Assert.NotNull(main.iconpicture.BackgroundImage)
    End Sub

    <Fact>
    Public Sub UpdateFormWritesTheLinkedFileIntoTheChosenFolderAndCloses()
        Dim dir = NewFolder()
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

    <Fact>
    Public Sub SettingsAreSavedWhenTheApplicationShutsDown()
        Dim saved = False
        AddHandler UpdatesPack.My.Settings.SettingsSaving, Sub() saved = True
        UpdatesPack.My.Forms.Main = Nothing
        AddHandler UpdatesPack.My.Forms.Main.Shown, Sub(sender, e) UpdatesPack.My.Forms.Main.Close()

        UpdatesPack.My.Application.Run({})

        Assert.True(saved)
    End Sub
End Class
