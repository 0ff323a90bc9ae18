Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WebBrowser1.Update()
    End Sub

    Private Sub WebBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser1.Navigating
        If (e.Url.AbsoluteUri.StartsWith("http://dsk-")) Then
            ' Cancels so the browser stays on the gallery page instead of following the link.
            e.Cancel = True

            Dim url As String = e.Url.AbsoluteUri.Substring(11)
            Dim fileName As String = IO.Path.GetFileName(url)
            Dim folder As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyPictures, "gallery-host.example Wallpapers")
            fileName = IO.Path.Combine(folder, fileName)

            Dim p As Progress = New Progress()
            p.Setup(url, fileName)
            ' ShowDialog blocks until the dialog closes, so Dispose runs only after the dialog
            ' finishes.
            p.ShowDialog(Me)
            p.Dispose()

        End If
    End Sub
End Class
