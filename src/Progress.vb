''' <summary>
''' Downloads one remote file to a local path while showing its progress. Setup must store the
''' address and target before the form is shown, because the Shown handler creates the target's
''' directory and starts the asynchronous download. The client's progress events drive ProgressBar1.
''' On completion, a failed download's file is deleted, the client is disposed and the form closes
''' itself.
''' </summary>
Public Class Progress

    Private url As String
    Private fileName As String
    Private WithEvents client As Net.WebClient = New Net.WebClient()

    Public Sub Setup(ByVal url As String, ByVal fileName As String)
        Me.url = url
        Me.fileName = fileName
    End Sub

    Private Sub Progress_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(fileName))
        client.DownloadFileAsync(New Uri("http://" & url), fileName)
    End Sub

    Private Sub client_DownloadProgressChanged(ByVal sender As Object, ByVal e As Net.DownloadProgressChangedEventArgs) Handles client.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.DownloadFileCompleted
        ' A failed download leaves no file behind (Mono's WebClient writes an empty one on a 404).
        If e.Error IsNot Nothing AndAlso IO.File.Exists(fileName) Then IO.File.Delete(fileName)
        client.Dispose()
        Me.Close()
    End Sub
End Class
