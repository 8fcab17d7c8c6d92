Imports System.IO
Imports Nini.Config
Imports System.Net

''' <summary>
''' Main reader window. The two INI sources are opened when the form is constructed, before Load
''' runs. The skin folder comes from GUI/SkinName under StartupPath\Skins.
''' </summary>
Public Class DGR
    ' INIFile by Nini
    Dim Cfg As New IniConfigSource(Application.StartupPath & "\dgr.ini")
    ' Skin Path
    Dim SkPath As String = (Application.StartupPath & "/Skins/" & Cfg.Configs("GUI").Get("SkinName"))
    ' Skin INIFile by Nini
    Dim SkCfg As New IniConfigSource(SkPath & "\skin.ini")

    ' Used for open external application
    Dim mProcess As New Process
    ' Used for download files
    Dim URLReq As HttpWebRequest
    Dim URLRes As HttpWebResponse
    Dim iBytesRead As Integer

    ' Detail from .ini file
    Private wReferer As String
    Private wUserAgent As String
    Private UseProxy As Boolean
    Private pAddress As String
    Private pPort As Integer
    Private pUserName As String
    Private pPassword As String
    Private pDomain As String

    ' File Size get as string
    Dim FS As String

    ' Used for hide skin if enabled
    Dim MenuBar As Boolean
    Dim ToolBar As Boolean
    Dim StatusBar As Boolean

    ''' <summary>
    ''' The steps run in order inside one Try. The first setting that fails to convert ends the
    ''' handler, so proxy, network and skin settings are only read if every window and date setting
    ''' before them loads.
    ''' </summary>
    Private Sub DGR_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' Load the previous size of form
            Me.Top = Cfg.Configs("GUI").Get("Top")
            Me.Left = Cfg.Configs("GUI").Get("Left")
            Me.Width = Cfg.Configs("GUI").Get("Width")
            Me.Height = Cfg.Configs("GUI").Get("Height")

            ' Load GUI Setting
            Me.Opacity = Cfg.Configs("GUI").Get("Opacity")
            Me.TopMost = Cfg.Configs("GUI").Get("TopMost")
            Me.Pic.SizeMode = Cfg.Configs("GUI").Get("SizeMode")

            ' Load previous Comic's date
            Me.Cal.Value = Cfg.Configs("GUI").Get("Date")
            ' Setting this text raises TextChanged, but that handler only applies the interval
            ' while the slideshow timer is running.
            Me.bSlideTimer.Text = Cfg.Configs("GUI").Get("Timer")

            ' Restrict Date of Comic Page
            Me.Cal.MaxDate = Date.Today
            ' These limits are set after the saved date has been applied, so that date has already
            ' raised Cal_ValueChanged and loaded its strip.
            Me.Cal.MinDate = #6/19/1978#

            ' Load proxy, url agent and url Referer information from .ini file
            Me.wReferer = Cfg.Configs("NET").Get("Referer")
            Me.wUserAgent = Cfg.Configs("NET").Get("UserAgent")
            Me.UseProxy = Cfg.Configs("PROXY").GetBoolean("UseProxy")
            Me.pAddress = Cfg.Configs("PROXY").Get("Address")
            Me.pPort = Cfg.Configs("PROXY").GetInt("Port")
            Me.pUserName = Cfg.Configs("PROXY").Get("UserName")
            Me.pPassword = Cfg.Configs("PROXY").Get("Password")
            Me.pDomain = Cfg.Configs("PROXY").Get("Domain")

            ' Load Skin
            If Cfg.Configs("GUI").GetBoolean("SkinON") = True Then
                Call LoadSkins()
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Saves the window bounds, the shown date and the slideshow interval as text. Load reads them
    ''' back from the same GUI keys.
    ''' </summary>
    Private Sub DGR_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Save last size of from
            Cfg.Configs("GUI").Set("Top", Me.Top)
            Cfg.Configs("GUI").Set("Left", Me.Left)
            Cfg.Configs("GUI").Set("Width", Me.Width)
            Cfg.Configs("GUI").Set("Height", Me.Height)
            Cfg.Configs("GUI").Set("Date", Me.Cal.Value)
            Cfg.Configs("GUI").Set("Timer", Me.bSlideTimer.Text)
            Cfg.Save()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Skin images are file names relative to the skin folder. The first missing or unreadable
    ''' image ends the method, leaving later buttons with their built-in images.
    ''' </summary>
    Private Sub LoadSkins()
        Try
            MenuBar = SkCfg.Configs("SKINS").GetBoolean("MenuBar")
            ToolBar = SkCfg.Configs("SKINS").GetBoolean("ToolBar")
            StatusBar = SkCfg.Configs("SKINS").GetBoolean("StatusBar")

            If ToolBar = True Then
                ' ToolBar Skin
                Me.bBack.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoBack"))
                Me.bNow.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoNow"))
                Me.bNext.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoNext"))
                Me.bDir.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoDir"))
                Me.bZip.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoZip"))
                Me.bSlide.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoSlide"))
                Me.bSlideBack.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoSlideBack"))
                Me.bSlideForward.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoSlideForward"))
                Me.bSlideOFF.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoSlideOFF"))
                Me.bSlideON.Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("TOOLBAR").Get("icoSlideON"))
            End If

            If StatusBar = True Then
                ' StatusBar Skin
                Me.SB.Items("sbFileName").Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("STATUSBAR").Get("icoFileName"))
                Me.SB.Items("sbFileSize").Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("STATUSBAR").Get("icoFileSize"))
                Me.SB.Items("sbImageSize").Image = Image.FromFile(SkPath & "/" & SkCfg.Configs("STATUSBAR").Get("icoImageSize"))
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shows the strip for the picked date, downloading it first if it is not in the archive. For 5
    ''' March 2004 the file is ga040305.gif under StartupPath\Garfield\2004. Fichier uses a
    ''' backslash, Image.FromFile "/" alone (Mono's native loader takes no backslash) and the other
    ''' calls use "2004/" and "\", which name the same file on Windows and under MONO_IOMAP.
    ''' </summary>
    Private Sub Cal_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Cal.ValueChanged
        Try
            ' Set all Variables
            ' gaYYMMDD.gif
            Dim ComicName As String = "ga" & Format(Me.Cal.Value.Date, "yyMMdd") & ".gif"
            ' Path on Comic's Server
            Dim ServerPath As String = "http://images.ucomics.com/comics/ga/"
            ' YYYY/ of Comic
            Dim ServerFolder As String = Me.Cal.Value.Date.Year & "/"
            ' YYYY\ of Comic
            Dim LocalFolder As String = Me.Cal.Value.Date.Year & "\"
            ' Set local file path
            Dim Fichier As New FileInfo(Application.StartupPath & "\Garfield\" & LocalFolder & ComicName)
            ' Image shown before the new one, disposed once replaced so its file is not held
            Dim Shown As Image

            ' if file exist
            If File.Exists(Application.StartupPath & "\Garfield\" & ServerFolder & "\" & ComicName) Then
                ' Check FileSize, if file is broken
                If Fichier.Length = 0 Then
                    ' A 0- or 1-byte file counts as broken. Once it is deleted, the FromFile below
                    ' throws into the Catch, and the next visit to this date downloads it again.
                    File.Delete(Application.StartupPath & "\Garfield\" & ServerFolder & "\" & ComicName)
                ElseIf Fichier.Length = 1 Then
                    File.Delete(Application.StartupPath & "\Garfield\" & ServerFolder & "\" & ComicName)
                End If
                ' and is OK, Set new image
                Shown = Me.Pic.Image
                Me.Pic.Image = Image.FromFile(Application.StartupPath & "/Garfield/" & ServerFolder & ComicName)
                If Shown IsNot Nothing Then Shown.Dispose()
            Else
                ' if file doesnt exist
                If Not File.Exists(Application.StartupPath & "\Garfield\" & ServerFolder & "\" & ComicName) Then
                    If Directory.Exists(Application.StartupPath & "\Garfield\" & ServerFolder) = True Then
                        ' Case Folder exist
                        Call DDL(ServerPath & "/" & ServerFolder & ComicName, Me.sbPB.Control, Application.StartupPath & "\Garfield\" & ServerFolder & "\" & ComicName)
                    ElseIf Directory.Exists(Application.StartupPath & "\Garfield\" & ServerFolder) = False Then
                        ' case Folder doesnt exist
                        Directory.CreateDirectory(Application.StartupPath & "\Garfield\" & ServerFolder)
                        ' The year folder must exist before DDL opens the file, since FileStream
                        ' does not create folders.
                        Call DDL(ServerPath & "/" & ServerFolder & ComicName, Me.sbPB.Control, Application.StartupPath & "\Garfield\" & ServerFolder & "\" & ComicName)
                    End If
                End If
            End If

            ' Load the new image
            If Fichier.Length = 0 Then
                ' FileInfo caches its state on the first Length read. In the download branch this
                ' check is that first read, so it sees what DDL wrote. A failed download leaves
                ' the empty file made by FileMode.Create, and it is removed here.
                File.Delete(Application.StartupPath & "\Garfield\" & ServerFolder & "\" & ComicName)
            ElseIf Fichier.Length = 1 Then
                File.Delete(Application.StartupPath & "\Garfield\" & ServerFolder & "\" & ComicName)
            End If
            Shown = Me.Pic.Image
            Me.Pic.Image = Image.FromFile(Application.StartupPath & "/Garfield/" & ServerFolder & ComicName)
            If Shown IsNot Nothing Then Shown.Dispose()

            ' Format FileSize Value
            If Fichier.Length > (1024 * 1024) Then
                ' For example, 2,621,440 bytes shows as 2.50 mb and 1,536 bytes as 1.50 kb.
                FS = FormatNumber((Fichier.Length / 1024) / 1024, 2).Trim & " mb"
            ElseIf Fichier.Length > (1024) Then
                FS = FormatNumber(Fichier.Length / 1024, 2).Trim & " kb"
            Else
                ' The tests are strict, so exactly 1024 bytes stays in bytes.
                FS = FormatNumber(Fichier.Length, 2).Trim & " b"
            End If

            ' Send Value on SB
            Me.SB.Items("sbFileName").Text = ComicName
            Me.SB.Items("sbFileName").ToolTipText = Fichier.DirectoryName
            Me.SB.Items("sbImageSize").Text = Me.Pic.Image.Width & "x" & Me.Pic.Image.Height
            Me.SB.Items("sbFileSize").Text = FS

            ' Resize Form To Fit the Comic's Size
            Me.MinimumSize = New Size(500, 200)
            ' The extra 10 and 108 pixels leave room for the border, the menu, tool and status
            ' strips. A 600x180 strip gives a 610x288 window, and MinimumSize keeps narrower
            ' strips at 500 wide.
            Me.Width = CInt(Me.Pic.Image.PhysicalDimension.Width + 10)
            Me.Height = CInt(Me.Pic.Image.PhysicalDimension.Height + 108)

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Downloads sURL into FileName and returns True on success, False on any failure. The file is
    ''' created before the request is sent, so it exists even when the request fails.
    ''' </summary>
    Public Function DDL(ByVal sURL As String, ByVal pProgress As ProgressBar, ByVal FileName As String) As Boolean
        Dim saveFile As FileStream = Nothing
        Try
            saveFile = New FileStream(FileName, System.IO.FileMode.Create)
            ' VB array bounds are inclusive, so this holds 1000 bytes.
            Dim buffer(999) As Byte
            Dim sReader As Stream
            URLReq = WebRequest.Create(sURL)
            URLReq.Referer = wReferer
            URLReq.UserAgent = wUserAgent
            If UseProxy = True Then
                URLReq.Proxy = New WebProxy(pAddress, pPort)
                ' An empty Domain uses the two-part credential.
                If pDomain <> "" Then
                    URLReq.Credentials = New NetworkCredential(pUserName, pPassword, pDomain)
                Else
                    URLReq.Credentials = New NetworkCredential(pUserName, pPassword)
                End If
            End If
            URLRes = URLReq.GetResponse
            sReader = URLReq.GetResponse.GetResponseStream
            pProgress.Value = 0
            ' ContentLength is -1 when the server sends no length. A negative Maximum throws, and
            ' the download then returns False.
            pProgress.Maximum = URLRes.ContentLength
            Do
                iBytesRead = sReader.Read(buffer, 0, buffer.Length)
                If pProgress.Value + iBytesRead <= pProgress.Maximum Then
                    pProgress.Value += iBytesRead
                Else
                    pProgress.Value += pProgress.Maximum
                End If
                saveFile.Write(buffer, 0, iBytesRead)
            Loop While Not iBytesRead = 0
            pProgress.Value = pProgress.Maximum
            sReader.Close()
            saveFile.Close()
            ' Empties the bar once the strip is saved.
            pProgress.Maximum = 0
            Return True
        Catch ex As Exception
            ' Closes the file and the response so neither is held open. What was written stays on
            ' disk for the caller's size check.
            If saveFile IsNot Nothing Then saveFile.Close()
            If URLRes IsNot Nothing Then URLRes.Close()
            Return False
        End Try
    End Function

    ' Menu Part

    Private Sub mExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mExit.Click
        Me.Close()
    End Sub

    Private Sub mAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mAbout.Click
        ' Show about form
        About.Show()
    End Sub

    ''' <summary>
    ''' One OLE Automation date unit is one day. Stepping past MinDate or MaxDate throws, and the
    ''' Catch keeps the current date, so a slideshow stops moving at either end.
    ''' </summary>
    Private Sub bBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bBack.Click
        Try
            ' Go Back one day
            Me.Cal.Value = Date.FromOADate(Me.Cal.Value.ToOADate - 1)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub bNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bNext.Click
        Try
            ' Go Next one day
            Me.Cal.Value = Date.FromOADate(Me.Cal.Value.ToOADate + 1)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub bNow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bNow.Click
        Try
            ' Go to Now Date
            Me.Cal.Value = Date.Today
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        ' The slideshow direction follows whichever of the two items is checked. The designer
        ' checks Slide Back, and the two click handlers keep exactly one checked.
        If bSlideBack.Checked = True Then
            Me.bBack_Click(sender, e)
        ElseIf bSlideForward.Checked = True Then
            Me.bNext_Click(sender, e)
        End If
    End Sub

    Private Sub bSlideOFF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bSlideOFF.Click
        ' The OFF item is shown while stopped and ON while running. Clicking either swaps them and
        ' sets the timer to match; starting applies the interval box.
        Me.bSlideOFF.Visible = False
        Me.bSlideON.Visible = True
        Me.Timer.Enabled = True
        Me.bSlideTimer_TextChanged(sender, e)
    End Sub

    Private Sub bSlideON_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bSlideON.Click
        Me.bSlideON.Visible = False
        Me.bSlideOFF.Visible = True
        Me.Timer.Enabled = False
    End Sub

    Private Sub bSlideBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bSlideBack.Click
        Me.bSlideBack.Checked = True
        Me.bSlideForward.Checked = False
        ' Back or Next is only marked as checked while the slideshow is running, to show its
        ' direction.
        If Timer.Enabled = True Then
            Me.bBack.Checked = True
            Me.bNext.Checked = False
        End If
    End Sub

    Private Sub bSlideForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bSlideForward.Click
        Me.bSlideForward.Checked = True
        Me.bSlideBack.Checked = False
        If Timer.Enabled = True Then
            Me.bNext.Checked = True
            Me.bBack.Checked = False
        End If
    End Sub

    Private Sub bSlideTimer_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles bSlideTimer.TextChanged
        ' Edits made while stopped are applied when the slideshow starts.
        If Timer.Enabled = True Then
            ' Case the textbox's value is empty
            If Me.bSlideTimer.Text = "" Then
                ' An empty box means 1000 ms. Setting Text here raises this handler again, and
                ' that second pass sees "1000".
                Me.bSlideTimer.Text = "1000"
            End If
            ' Change Interval Value; text that is no whole number above 0 keeps the last one
            Try
                Me.Timer.Interval = Me.bSlideTimer.Text
            Catch ex As Exception
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub bSlideTimer_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles bSlideTimer.KeyDown
        ' Case Key is Enter, it close Dropdown
        If e.KeyCode = Keys.Enter Then
            ' Enter starts the slideshow and closes the drop-down.
            Me.bSlideOFF_Click(sender, e)
            Me.bSlide.HideDropDown()
        End If
    End Sub

    Private Sub mBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mBack.Click
        Me.bBack_Click(sender, e)
    End Sub

    Private Sub mNow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mNow.Click
        Me.bNow_Click(sender, e)
    End Sub

    Private Sub mForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mForward.Click
        Me.bNext_Click(sender, e)
    End Sub

    Private Sub bDir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bDir.Click
        Try
            ' Load Explorer with Comic's Path
            Process.Start(Application.StartupPath & "\Garfield\")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub bZip_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bZip.Click
        ' zip.exe gets relative names, and Shell starts it in the program folder, so Garfield.zip
        ' is made there from the Garfield folder beside it.
        Try
            ' Create Garfield.zip by the Garfield Folder
            ' Need zip.exe in Application Start Path
            Shell(Application.StartupPath & "\zip.exe", "-r Garfield.zip Garfield", ProcessWindowStyle.Hidden)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub mWebSite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mWebSite.Click
        Try
            ' Load Default Browser on User site
            Process.Start("http://www.comicreader.example/")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ' Shell function to open external application
    Private Sub Shell(ByVal FileName As String, ByVal Arguments As String, ByVal WinStyle As ProcessWindowStyle)
        ' This member hides the Microsoft.VisualBasic Shell function inside the class, so
        ' bZip_Click calls this one. Each call reuses the same Process object.
        Try
            With mProcess.StartInfo
                .FileName = FileName
                .Arguments = Arguments
                .WindowStyle = WinStyle
                .WorkingDirectory = Application.StartupPath
            End With
            mProcess.Start()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
End Class
