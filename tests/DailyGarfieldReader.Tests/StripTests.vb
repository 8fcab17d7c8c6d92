''' <summary>
''' Drives the strip display by setting the calendar's date. A strip already in the archive folder
''' is shown with its name, folder, byte size and pixel size in the status bar, and the window is
''' resized to fit it. A missing strip is fetched through the proxy named in dgr.ini from the server
''' started by StartServer, whose one output line per request shows what was asked for and answered.
''' Empty or unreadable archive files are expected to be removed, with no strip shown.
''' </summary>
Public Class StripTests
    ''' <summary>Each row takes another branch of the size rules.</summary>
    <Theory>
    <InlineData(600, 180, 1024, "1,024.00 b")>
    <InlineData(520, 90, 1536, "1.50 kb")>
    <InlineData(640, 200, 2621440, "2.50 mb")>
    Sub FromArchive_ShowsStripWithStatusAndFitsWindow(ByVal w As Integer, ByVal h As Integer, ByVal bytes As Integer, ByVal size As String)
        ' The ini date differs from the strip's day, so setting the calendar to March 5 below is a
        ' change of value.
        Prepare("2004-03-01")
        Dim file As String = Strip(Path.Combine(Dir, "Garfield"), #3/5/2004#, w, h, bytes)
        Using f As DGR = Open()
            Ctl(f, "Cal").Value = #3/5/2004#
            Assert.Equal(New Size(w, h), Ctl(f, "Pic").Image.Size)
            Dim sb As Object = Ctl(f, "SB")
            Assert.Equal("ga040305.gif", sb.Items("sbFileName").Text)
            Assert.Equal(Path.GetDirectoryName(file), sb.Items("sbFileName").ToolTipText)
            ' Worked sizes: 1024 bytes is still shown in bytes, 1536 / 1024 is 1.50 kb, and
            ' 2621440 / (1024 x 1024) is 2.50 mb. The separators come from the invariant culture
            ' set by Open.
            Assert.Equal(size, sb.Items("sbFileSize").Text)
            Assert.Equal(w & "x" & h, sb.Items("sbImageSize").Text)
            ' The window is the strip plus 10 pixels wide and 108 high: for example, 600x180 gives
            ' 610x288.
            Assert.Equal(New Size(w + 10, h + 108), f.Size)
            ' Mono leaves the minimum to the window manager, and Xvfb runs none: only the rule is read.
            Assert.Equal(New Size(500, 200), f.MinimumSize)
        End Using
    End Sub

    <Fact> Sub Download_FetchesMissingStripThroughIniProxy()
        Dim port As Integer
        Dim server As Process = StartServer(Path.Combine(Dir, "server"), port)
        Try
            Dim served As String = Strip(Path.Combine(Dir, "server"), #3/6/2004#, 600, 180, 4424)
            Prepare("2004-03-05", port)
            Using f As DGR = Open()
                Ctl(f, "Cal").Value = #3/6/2004#
                ' ReadLine blocks until the server has answered the request and printed its line.
                Dim request As String = server.StandardOutput.ReadLine()
                ' Through a proxy the request line names the whole URL, so it starts with the
                ' scheme rather than the path.
                Assert.StartsWith("GET http://", request)
                Assert.EndsWith("/2004/ga040306.gif HTTP/1.1 | 200 OK | Referer: http://referer.test/ | User-Agent: TestAgent/1.0", request)
                Assert.Equal(IO.File.ReadAllBytes(served), IO.File.ReadAllBytes(Path.Combine(Dir, "Garfield", "2004", "ga040306.gif")))
                Assert.Equal(New Size(600, 180), Ctl(f, "Pic").Image.Size)
                ' 4424 / 1024 is 4.3203..., shown with two decimals as 4.32 kb.
                Assert.Equal("4.32 kb", Ctl(f, "SB").Items("sbFileSize").Text)
                Assert.Equal("600x180", Ctl(f, "SB").Items("sbImageSize").Text)
            End Using
        Finally
            server.Kill()
        End Try
    End Sub

    <Fact> Sub MissingOrBroken_LeavesNoFileAndNoStrip()
        Dim port As Integer
        Dim server As Process = StartServer(Path.Combine(Dir, "empty"), port)
        Try
            Prepare("2004-03-05", port)
            Dim archive As String = Path.Combine(Dir, "Garfield", "2004")
            Directory.CreateDirectory(archive)
            ' One file is empty and the next holds a single byte, so neither can be read as an
            ' image.
            IO.File.WriteAllBytes(Path.Combine(archive, "ga040301.gif"), New Byte() {})
            IO.File.WriteAllBytes(Path.Combine(archive, "ga040302.gif"), New Byte() {71})
            Using f As DGR = Open()
                Ctl(f, "Cal").Value = #3/1/2004#
                Ctl(f, "Cal").Value = #3/2/2004#
                Ctl(f, "Cal").Value = #3/3/2004#
                ' The server serves an empty folder, so the only strip it is asked for, March 3,
                ' gets a 404.
                Assert.Contains("/2004/ga040303.gif HTTP/1.1 | 404 Not Found", server.StandardOutput.ReadLine())
                Assert.Empty(Directory.GetFiles(archive))
                Assert.Null(Ctl(f, "Pic").Image)
            End Using
        Finally
            server.Kill()
        End Try
    End Sub
End Class
