Imports System.ComponentModel
Imports System.Net

Public Class updateform
    Dim WithEvents client As WebClient

    Private Sub updateform_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        client = New WebClient()
        ' Starts the download without blocking the form and writes it to Main.fname inside
        ' Main.save. The handlers below are raised while it runs.
        client.DownloadFileAsync(New Uri(Main.link), IO.Path.Combine(Main.save, Main.fname))
    End Sub

    Private Sub client_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub client_DownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        If e.Error IsNot Nothing Then
            MsgBox("The download failed." & vbNewLine & e.Error.Message, MsgBoxStyle.Critical, "Error")
        End If
        ' Runs whether the download succeeded or failed, after any error message, so a caller
        ' waiting on ShowDialog always gets control back.
        Close()
    End Sub
End Class
