' Downloads a plain-text catalogue from the ProgramsUrl setting and lets the user pick a program
' from it. The catalogue is read as records of six lines each: name, description, latest build,
' link, file name and icon URL. CheckButton_Click fills the shared lines array and puts the names
' in the list. Selecting a name shows its details and sets the public link and fname fields. The
' link label then sets save and opens updateform.
Imports System.IO
Imports System.Net

Public Class Main
    ''' <summary>
    ''' Filled only by CheckButton_Click, and every record offset below indexes into it.
    ''' </summary>
    Dim lines() As String
    Public link As String = ""
    Public save As String = ""
    Public fname As String = ""
    Private Sub CheckButton_Click(sender As Object, e As EventArgs) Handles CheckButton.Click
        If My.Computer.Network.IsAvailable Then
            CheckButton.Enabled = False
            Dim programs As String
            Dim client As WebClient = New WebClient()
            Try
                programs = client.DownloadString(My.Settings.ProgramsUrl)
            Catch ex As WebException
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                CheckButton.Enabled = True
                Exit Sub
            End Try
            ' The download is saved to data.txt and read back as an array of lines; where the
            ' program's folder can't be written, the lines are taken from the download itself.
            Try
                File.WriteAllText(Application.StartupPath & "\data.txt", programs)
                lines = File.ReadAllLines(Application.StartupPath & "\data.txt")
            Catch ex As UnauthorizedAccessException
                lines = programs.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            End Try

            programslist.Items.Clear()

            For i As Integer = 0 To lines.Length \ 6 - 1
                programslist.Items.Add(lines(i * 6))
            Next
            CheckButton.Enabled = True
        Else
            MsgBox("Please check your internet connection!", MsgBoxStyle.Critical, "Internet access is Required!")
            CheckButton.Enabled = True
        End If
    End Sub

    Private Sub programslist_SelectedIndexChanged(sender As Object, e As EventArgs) Handles programslist.SelectedIndexChanged
        ' Clearing the list in CheckButton_Click raises this event with no items, and this check
        ' skips it.
        If programslist.Items.Count > 0 Then
            Dim index As Integer = programslist.SelectedIndex
            desctext.Text = lines(index * 6 + 1)
            latestbuildlabel.Text = "Latest Build: " & lines(index * 6 + 2)
            link = lines(index * 6 + 3)
            fname = lines(index * 6 + 4)

            ' Disposes the previous icon before it is replaced.
            iconpicture.BackgroundImage?.Dispose()
            Try
                Using client As WebClient = New WebClient()
                    Dim ms As MemoryStream = New MemoryStream(client.DownloadData(lines(index * 6 + 5)))
                    iconpicture.BackgroundImage = Image.FromStream(ms)
                End Using
            Catch ex As Exception
                ' A missing, broken or non-image icon leaves the picture empty.
                iconpicture.BackgroundImage = Nothing
            End Try
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' link stays empty until an item has been selected, or when that record's link line is
        ' blank.
        If link <> "" Then
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                save = FolderBrowserDialog1.SelectedPath
                updateform.ShowDialog()
                If CheckBox1.Checked Then
                    ' Runs only after updateform has closed, since ShowDialog blocks until then.
                    Process.Start(save)
                End If
            End If
        Else
            MsgBox("Invalid link." & vbNewLine & "Please check the software group or contact the administrator", MsgBoxStyle.Critical, "Error")
        End If
    End Sub
End Class
