Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Windows.Forms
Imports WindowsApplication2
Imports Xunit

Public Class JobTests

    Private Const Page As String = "<a href=""pics/red.jpg"">r</a> <A HREF=""./green.gif"">g</A> <a href=""notes.html"">n</a>"

    ' Serves Page at every .html address and a small picture at every other one, on 127.0.0.1.
    Private Shared Function Serve() As String
        ' Binding port 0 lets the system choose a free loopback port; the listener is stopped at
        ' once so that HttpListener can take that port for its prefix.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim site As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Dim listener As New HttpListener()
        listener.Prefixes.Add(site)
        listener.Start()
        ' One 4x4 GIF is encoded once and served as the body for every address not ending in
        ' ".html".
        Dim picture As New MemoryStream()
        Using bitmap As New Drawing.Bitmap(4, 4)
            bitmap.Save(picture, Drawing.Imaging.ImageFormat.Gif)
        End Using
        Dim server As New Threading.Thread(
            Sub()
                Do
                    Dim context As HttpListenerContext = listener.GetContext()
                    ' ToArray gives each request its own copy of the picture bytes, so the loop
                    ' never reads the stream's position.
                    Dim body As Byte() = picture.ToArray()
                    ' Only the path decides the body: "/dir/index.html" gets Page, while
                    ' "/dir/pics/red.jpg" gets the GIF.
                    If context.Request.Url.AbsolutePath.EndsWith(".html") Then body = Text.Encoding.ASCII.GetBytes(Page)
                    context.Response.OutputStream.Write(body, 0, body.Length)
                    ' Closing the response ends the body, so the client's read completes.
                    context.Response.Close()
                Loop
            End Sub)
        ' As a background thread, the endless loop does not keep the test process alive after the
        ' tests finish.
        server.IsBackground = True
        server.Start()
        Return site
    End Function

    ' frmMain's constructor starts the program anew unless <exe>.manifest exists.
    Private Shared Function NewMain() As frmMain
        Dim manifest As String = Application.ExecutablePath & ".manifest"
        If Not File.Exists(manifest) Then File.WriteAllText(manifest, "")
        Return New frmMain()
    End Function

    ' Raises a control's event as a click on it does.
    Private Shared Sub Fire(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        ' OnButtonClick, OnClick and OnDoubleClick are protected, so they can only be found with
        ' NonPublic and Instance; if the name doesn't match, GetMethod returns Nothing and the
        ' Invoke call throws.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    Private Shared Sub Press(ByVal form As frmMain, ByVal button As ToolBarButton)
        ' The pressed button travels in the event arguments, so one ButtonClick handler can tell
        ' tbGather, tbClear and tbSave apart.
        Fire(form.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(button))
    End Sub

    Private Shared Function Gather(ByVal address As String) As frmMain
        Dim form As frmMain = NewMain()
        form.txtURL.Text = address
        Press(form, form.tbGather)
        Return form
    End Function

    Private Shared Function Links(ByVal form As frmMain) As String()
        Return form.ImageList.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub GatherListsThePagesPictureLinksAsFullAddresses()
        Dim site As String = Serve()
        Dim form As frmMain = Gather(site.Substring(7) & "dir/index.html")
        ' Both relative links are expected in page order, resolved against "/dir/" with "./"
        ' removed; notes.html is not expected in the list.
        Assert.Equal(New String() {site & "dir/pics/red.jpg", site & "dir/green.gif"}, Links(form))
    End Sub

    Private Shared Function Normalize(ByVal source As String, ByVal address As String) As String()
        Dim form As frmMain = NewMain()
        ' StripAnchors and NormalizeURL are called with no arguments, so the page source and
        ' address are first placed in Box1 and txtURL, and the result is read back from ImageList.
        CT.frmMain = form
        form.Box1.Text = source
        form.txtURL.Text = address
        StripAnchors()
        NormalizeURL()
        Return Links(form)
    End Function

    <Fact>
    Public Sub EachKindOfLinkBecomesAFullAddress()
        Assert.Equal(New String() {"http://host/up.jpg", "http://host/dir/here.gif", "http://other/x.gif", "https://other/y.gif", "http://host/root.jpg"},
                     Normalize("<a href=""../up.jpg""> <a href=""./here.gif""> <A HREF=""/root.jpg""> <a href=""http://other/x.gif""> <a href=""https://other/y.gif"">", "http://host/dir/page.htm"))
        ' An address that has no page and no trailing slash still treats "dir" as the folder.
        Assert.Equal(New String() {"http://host/dir/a.jpg"}, Normalize("<a href=""a.jpg"">", "http://host/dir"))
        ' The page's https scheme carries over to the resolved link.
        Assert.Equal(New String() {"https://host/up.jpg"}, Normalize("<a href=""../up.jpg"">", "https://host/dir/page.htm"))
        ' The slashes inside the query string don't count, so the base is still "/dir/".
        Assert.Equal(New String() {"http://host/dir/a.jpg"}, Normalize("<a href=""a.jpg"">", "http://host/dir/show.php?path=a/b"))
    End Sub

    <Fact>
    Public Sub ATagWithNoClosingBracketEndsTheSearch()
        Dim found As String() = Nothing
        ' Run apart, so that a search that never ends fails the test instead of hanging it.
        Dim strip As New Threading.Thread(Sub() found = Normalize("<a href=""a.jpg""> <A HREF=""b.gif""> <a href=""c.gif"" <A HREF=""d.gif""", "http://host/"))
        strip.IsBackground = True
        strip.Start()
        ' Join returns False if the thread is still running after ten seconds.
        Assert.True(strip.Join(10000))
        Assert.Equal(New String() {"http://host/a.jpg", "http://host/b.gif"}, found)
    End Sub

    <Fact>
    Public Sub ASecureAddressIsFetchedAsTypedAndAFailedFetchIsShown()
        ' Closes the message box that the failed fetch shows, and keeps its title.
        Dim shown As String = Nothing
        ' A Forms Timer ticks through the message loop, which the modal message box keeps running,
        ' so it can close the box while Gather is still waiting on it.
        Dim answer As New Timer()
        AddHandler answer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                        If open.Modal Then
                                            shown = open.Text
                                            open.Close()
                                        End If
                                    Next
                                End Sub
        answer.Start()
        ' Nothing listens on port 1, so the secure fetch fails.
        Dim form As frmMain = Gather("https://127.0.0.1:1/index.html")
        answer.Stop()
        Assert.Equal("https://127.0.0.1:1/index.html", form.txtURL.Text)
        Assert.Equal("ZXpicReaper", shown)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheGatheredLinks()
        Dim form As frmMain = Gather(Serve() & "index.html")
        Press(form, form.tbClear)
        Assert.Empty(Links(form))
    End Sub

    <Fact>
    Public Sub DownloadSavesEachPictureIntoTheTargetFolder()
        ' The trailing separator matters because the folder and the file name are joined with "&".
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        ' The existing empty red.jpg is expected to stay as it is, while the downloaded red.jpg is
        ' expected to arrive, non-empty, as ZXred.jpg.
        File.WriteAllText(folder & "red.jpg", "")
        Dim form As frmMain = Gather(Serve() & "index.html")
        ' This address can't be fetched; it is the only link expected to remain after saving.
        form.ImageList.Items.Add("http://127.0.0.1:1/gone.jpg")
        form.lblDownFolder.Text = folder
        Press(form, form.tbSave)
        Dim names As String() = Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).ToArray()
        ' Ordinal order puts the uppercase "ZX" before the lowercase names.
        Array.Sort(names, StringComparer.Ordinal)
        Assert.Equal(New String() {"ZXred.jpg", "green.gif", "red.jpg"}, names)
        Assert.NotEqual(0, New FileInfo(folder & "ZXred.jpg").Length)
        Assert.Equal(New String() {"http://127.0.0.1:1/gone.jpg"}, Links(form))
    End Sub

    <Fact>
    Public Sub TheTargetFolderIsTheChosenPathUpToItsLastSeparator()
        Dim chosen As String = Path.Combine("home", "me", "Do Not Change This Text")
        FindLastSlash(chosen, "F")
        ' ReturnPos counts up to and including the last separator, so "home/me/Do Not Change This
        ' Text" yields 8 and Left gives "home/me/".
        Assert.Equal(Path.Combine("home", "me") & Path.DirectorySeparatorChar, Left(chosen, ReturnPos))
    End Sub

    <Fact>
    Public Sub PreviewShowsTheDoubleClickedLinkAndDeleteTakesItOffTheList()
        Dim form As frmMain = Gather(Serve() & "index.html")
        Dim shown As String = Links(form)(0)
        Dim other As String = Links(form)(1)
        ' Appending a copy of the first link makes the list hold it twice.
        form.ImageList.Items.Add(shown)
        ' With no entry selected, a double-click does nothing.
        Fire(form.ImageList, "OnDoubleClick", EventArgs.Empty)
        form.ImageList.SelectedIndex = 0
        Fire(form.ImageList, "OnDoubleClick", EventArgs.Empty)
        Dim preview As frmPreview = CT.frmPreview
        Assert.True(preview.Visible)
        Assert.NotNull(preview.PreviewBrowser.Image)
        preview.Height = 300
        ' At a form height of 300, the browser is expected to be 80 pixels shorter.
        Assert.Equal(220, preview.PreviewBrowser.Height)

        Fire(preview.btnClose, "OnClick", EventArgs.Empty)
        Assert.False(preview.Visible)
        ' Closing navigates the stub to "about:blank", which clears the picture.
        Assert.Null(preview.PreviewBrowser.Image)

        ' Index 0 is still selected, so the preview opens again.
        Fire(form.ImageList, "OnDoubleClick", EventArgs.Empty)
        Fire(preview.btnDelete, "OnClick", EventArgs.Empty)
        ' Only the other link is expected to remain, so both copies of the shown link are taken
        ' off the list.
        Assert.Equal(New String() {other}, Links(form))
        Assert.False(preview.Visible)
    End Sub

End Class
