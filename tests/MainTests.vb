<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests share the default Main instance and My.Settings, which is why parallel test runs are
''' turned off for the assembly.
''' </summary>
Public Class MainTests
    ''' <summary>
    ''' Each call makes an empty folder with a random name under the temp path, so files from
    ''' different tests never collide.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ' Runs the action, closing each message box that it opens, and gives their titles.
    Private Shared Function MessageBoxesDuring(action As Action) As List(Of String)
        Dim titles As New List(Of String)
        ' A Windows Forms timer fires only while messages are pumped on this thread, so its ticks
        ' run inside any modal loop the action enters.
        Using timer As New Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       ' The open forms are copied into a list first, because
                                       ' closing a form changes OpenForms while it is being
                                       ' walked.
                                       For Each form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                           ' Main is left open because the tests keep using it
                                           ' afterwards.
                                           If TypeOf form Is UpdatesPack.Main Then Continue For
                                           titles.Add(form.Text)
                                           form.Close()
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        ' The timer is disposed by the time this returns, so no form opened later gets closed.
        Return titles
    End Function

    <Fact>
    Public Sub MainWindowLoadsWithItsControlsAndIcon()
        Dim main = UpdatesPack.My.Forms.Main
        Assert.Equal("Updates Pack", main.Text)
        ' A new Form carries the default icon, so a different object shows that Main sets its own.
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
        ' Each program takes six lines: name, description, version, link, file name and icon URL.
        ' The first icon points at a missing file, and the third points at this text file, which
        ' is not an image.
        File.WriteAllLines(programs, {
            "First", "First's description", "1.0", "file:///first.zip", "first.zip", New Uri(Path.Combine(dir, "missing.png")).AbsoluteUri,
            "Second", "Second's description", "2.5", "file:///second.zip", "second.zip", iconUrl,
            "Third", "Third's description", "3.1", "file:///third.zip", "third.zip", New Uri(programs).AbsoluteUri})
        Dim main = UpdatesPack.My.Forms.Main
        main.Show()

        UpdatesPack.My.Settings.Item("ProgramsUrl") = New Uri(Path.Combine(dir, "missing")).AbsoluteUri
        ' A missing programs file shows exactly one box titled Error and leaves the button enabled
        ' again.
        Assert.Equal({"Error"}, MessageBoxesDuring(AddressOf main.CheckButton.PerformClick))
        Assert.True(main.CheckButton.Enabled)

        UpdatesPack.My.Settings.Item("ProgramsUrl") = New Uri(programs).AbsoluteUri
        ' A folder in data.txt's place can't be written, as a program folder the user can't write to.
        Dim data = Path.Combine(Windows.Forms.Application.StartupPath, "data.txt")
        ' The file is deleted first so that the directory can take its name.
        File.Delete(data)
        Directory.CreateDirectory(data)
        Try
            ' The programs must still be listed even though data.txt can't be written.
            main.CheckButton.PerformClick()
        Finally
            Directory.Delete(data)
        End Try
        Assert.Equal({"First", "Second", "Third"}, main.programslist.Items.Cast(Of String))

        ' With the folder gone, a second check writes data.txt, which must match the programs file
        ' exactly.
        main.CheckButton.PerformClick()
        Assert.Equal({"First", "Second", "Third"}, main.programslist.Items.Cast(Of String))
        Assert.Equal(File.ReadAllText(programs), File.ReadAllText(data))

        ' Index 1 is the second block of six lines, and its fields fill the detail controls.
        main.programslist.SelectedIndex = 1
        Assert.Equal("Second's description", main.desctext.Text)
        Assert.Equal("Latest Build: 2.5", main.latestbuildlabel.Text)
        Assert.Equal("file:///second.zip", main.link)
        Assert.Equal("second.zip", main.fname)
        Assert.NotNull(main.iconpicture.BackgroundImage)

        ' An icon that is missing or not an image leaves the picture empty.
        main.programslist.SelectedIndex = 2
        Assert.Equal("Third's description", main.desctext.Text)
        Assert.Null(main.iconpicture.BackgroundImage)
        ' Going through Second, which has a real image, before First shows that a failed icon
        ' clears an earlier picture instead of keeping it.
        main.programslist.SelectedIndex = 1
        main.programslist.SelectedIndex = 0
        Assert.Null(main.iconpicture.BackgroundImage)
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
        ' ShowDialog returns only once the form closes itself on completion, so the file is fully
        ' written when it is read back.
        dialog.ShowDialog()

        Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(main.save, "program.zip")))
    End Sub

    <Fact>
    Public Sub SettingsAreSavedWhenTheApplicationShutsDown()
        Dim saved = False
        AddHandler UpdatesPack.My.Settings.SettingsSaving, Sub() saved = True
        ' Clearing the default instance makes the next access create a fresh Main, because earlier
        ' tests may have shown or changed the old one.
        UpdatesPack.My.Forms.Main = Nothing
        ' Closing Main as soon as it appears ends Run, so the shutdown path runs without any user
        ' action.
        AddHandler UpdatesPack.My.Forms.Main.Shown, Sub(sender, e) UpdatesPack.My.Forms.Main.Close()

        UpdatesPack.My.Application.Run({})

        Assert.True(saved)
    End Sub
End Class
