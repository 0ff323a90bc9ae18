Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Imports WindowsApplication1
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so the constructor and Dispose bracket every test
''' with its own server, form and cleanup.
''' </summary>
Public Class DownloadTests
    Implements IDisposable

    Private ReadOnly gallery As String
    Private ReadOnly folder As String = Path.Combine(SpecialDirectories.MyPictures, "gallery-host.example Wallpapers")
    Private ReadOnly made As String
    Private ReadOnly server As Process
    Private ReadOnly form As New Form1()

    Public Sub New()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the test binaries' directory until it finds a parent that holds
        ' stubs/gallery.
        Do Until Directory.Exists(Path.Combine(dir, "stubs", "gallery"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        gallery = Path.Combine(dir, "stubs", "gallery")
        ' The folder must not exist yet, so that the recursive delete in Dispose cannot remove
        ' existing pictures.
        Assert.False(Directory.Exists(folder), folder & " exists before the test")
        made = folder
        ' Finds the highest missing ancestor of folder, so Dispose removes every directory the
        ' downloads created and nothing older; if MyPictures exists, made equals folder.
        Do Until Directory.Exists(Path.GetDirectoryName(made))
            made = Path.GetDirectoryName(made)
        Loop
        ' Serves the stub gallery over loopback port 8765, the port every link in these tests
        ' uses.
        server = Process.Start(New ProcessStartInfo("python3", "-m http.server 8765 --bind 127.0.0.1 --directory """ & gallery & """") With {.UseShellExecute = False})
        ' Polls up to 100 times at 100 ms intervals, about ten seconds, until the port accepts a
        ' connection; after that the tests run anyway.
        For i As Integer = 1 To 100
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", 8765)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        server.Kill()
        server.WaitForExit()
        If Directory.Exists(made) Then Directory.Delete(made, True)
    End Sub

    ' Raises the browser's Navigating event as a click on the link would; returns whether Form1 cancelled it.
    Private Function Click(ByVal link As String) As Boolean
        Dim e As New WebBrowserNavigatingEventArgs(New Uri(link), "")
        ' OnNavigating is not public, so reflection raises it on the form's WebBrowser1 control,
        ' letting Form1's handler set Cancel on the same args object.
        GetType(WebBrowser).GetMethod("OnNavigating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Controls("WebBrowser1"), New Object() {e})
        Return e.Cancel
    End Function

    <Fact>
    Public Sub GalleryLinksDownloadIntoTheWallpapersFolder()
        Dim page As String = New Net.WebClient().DownloadString("http://127.0.0.1:8765/app/index.php")
        Dim links As MatchCollection = Regex.Matches(page, "href=""(http://dsk-[^""]+)""")
        ' The stub page is expected to hold exactly two dsk- links.
        Assert.Equal(2, links.Count)
        For Each link As Match In links
            Assert.True(Click(link.Groups(1).Value))
            Dim name As String = Path.GetFileName(link.Groups(1).Value)
            ' Compares the saved file byte for byte with the stub wallpaper it came from.
            Assert.Equal(File.ReadAllBytes(Path.Combine(gallery, "wallpapers", name)), File.ReadAllBytes(Path.Combine(folder, name)))
        Next
    End Sub

    <Fact>
    Public Sub FailedOrOtherLinksLeaveNoFile()
        ' A dsk- link to a missing file is still intercepted, yet leaves no file and no open
        ' Progress form.
        Assert.True(Click("http://dsk-localhost:8765/wallpapers/missing.png"))
        Assert.False(File.Exists(Path.Combine(folder, "missing.png")))
        Assert.Empty(Application.OpenForms.OfType(Of Progress)())

        ' A link without the dsk- prefix is not cancelled and saves nothing.
        Assert.False(Click("http://localhost:8765/wallpapers/blue.png"))
        Assert.False(File.Exists(Path.Combine(folder, "blue.png")))
    End Sub
End Class
