''' <summary>
''' Lays dgr.ini and strips where the program reads them (Application.StartupPath, the runner's
''' folder) and opens DGR as the program does. Every request goes to 127.0.0.1: http_proxy names
''' a port where nothing listens, and the [PROXY] of dgr.ini names that port too unless a test
''' starts the comics server stand-in.
''' </summary>
Module Reader
    Public ReadOnly Dir As String = Application.StartupPath
    Public Const DeadPort As Integer = 1

    Sub Prepare(ByVal day As String, Optional ByVal port As Integer = DeadPort, Optional ByVal skin As String = "Default", Optional ByVal skinOn As Boolean = False)
        If Directory.Exists(Path.Combine(Dir, "Garfield")) Then Directory.Delete(Path.Combine(Dir, "Garfield"), True)
        File.WriteAllText(Path.Combine(Dir, "dgr.ini"), String.Join(vbLf, {
            "[GUI]", "SkinName = " & skin, "Top = 40", "Left = 30", "Width = 620", "Height = 300", "Opacity = 1",
            "TopMost = False", "SizeMode = 4", "Date = " & day, "Timer = 5000", "SkinON = " & skinOn,
            "[NET]", "Referer = http://referer.test/", "UserAgent = TestAgent/1.0",
            "[PROXY]", "UseProxy = True", "Address = 127.0.0.1", "Port = " & port,
            "UserName =", "Password =", "Domain ="}))
    End Sub

    Function Open() As DGR
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & DeadPort)
        Dim f As New DGR()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>A control of the form by its name, late bound so its items are reached by name too.</summary>
    Function Ctl(ByVal f As Form, ByVal name As String) As Object
        Return f.Controls(name)
    End Function

    ''' <summary>Runs the message loop until done holds, ten seconds at most.</summary>
    Function Pump(ByVal done As Func(Of Boolean)) As Boolean
        Dim limit As Date = Date.Now.AddSeconds(10)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    ''' <summary>Lays a plain w x h strip for day under root, padded to the given bytes.</summary>
    Function Strip(ByVal root As String, ByVal day As Date, ByVal w As Integer, ByVal h As Integer, ByVal bytes As Integer) As String
        Dim file As String = Path.Combine(root, day.Year.ToString, "ga" & day.ToString("yyMMdd") & ".gif")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using picture As New Bitmap(w, h), data As New MemoryStream()
            picture.Save(data, Imaging.ImageFormat.Png)
            data.SetLength(bytes)
            IO.File.WriteAllBytes(file, data.ToArray())
        End Using
        Return file
    End Function

    ''' <summary>Starts the comics server stand-in on a free port, serving folder.</summary>
    Function StartServer(ByVal folder As String, ByRef port As Integer) As Process
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Directory.CreateDirectory(folder)
        Dim server As Process = Process.Start(New ProcessStartInfo(Path.Combine(Dir, "ComicServer.exe"), """" & folder & """ " & port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine()
        Return server
    End Function
End Module
