''' <summary>
''' Clicks the toolbar, menu and slideshow items of DGR and reads back the calendar, the form's
''' non-public Timer and the item images. Back and Next move the calendar one day, and neither moves
''' it past today or before 6/19/1978. The slideshow takes its interval from a text box and its
''' direction from bSlideBack or bSlideForward. A skin folder with a skin.ini gives the items their
''' icons only when SkinON is set. Zip writes a zip of the archive folder beside that folder.
''' </summary>
Public Class ToolbarTests
    <Fact> Sub Navigation_StepsOneDayAndKeepsTheDateAtEitherEnd()
        Prepare("2004-03-05")
        Using f As DGR = Open()
            Dim cal As Object = Ctl(f, "Cal"), tb As Object = Ctl(f, "TB")
            Dim nav As Object = Ctl(f, "MB").Items("mNav")
            tb.Items("bBack").PerformClick()
            Assert.Equal(#3/4/2004#, cal.Value)
            tb.Items("bNext").PerformClick()
            Assert.Equal(#3/5/2004#, cal.Value)
            nav.DropDownItems("mBack").PerformClick()
            Assert.Equal(#3/4/2004#, cal.Value)
            nav.DropDownItems("mForward").PerformClick()
            Assert.Equal(#3/5/2004#, cal.Value)
            tb.Items("bNow").PerformClick()
            Assert.Equal(Date.Today, cal.Value)
            tb.Items("bNext").PerformClick()
            ' Next from today leaves the date at today: the calendar is kept at its upper end.
            Assert.Equal(Date.Today, cal.Value)
            cal.Value = #6/19/1978#
            nav.DropDownItems("mBack").PerformClick()
            ' Back from 6/19/1978 leaves the date there: the calendar is kept at its lower end.
            Assert.Equal(#6/19/1978#, cal.Value)
            nav.DropDownItems("mNow").PerformClick()
            Assert.Equal(Date.Today, cal.Value)
        End Using
    End Sub

    <Fact> Sub Slideshow_StartsStopsStepsAndTakesTheInterval()
        Prepare("2004-03-05")
        Using f As DGR = Open()
            Dim cal As Object = Ctl(f, "Cal"), slide As Object = Ctl(f, "TB").Items("bSlide")
            ' Timer is not public on the form, so it is reached by reflection.
            Dim timer As Timer = f.GetType().GetProperty("Timer", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
            Dim box As ToolStripTextBox = slide.DropDownItems("bSlideTimer")
            box.Text = "200"
            ' While the show is stopped, typing in the box leaves the interval alone; once the
            ' show is started, edits to the box change the interval, as the steps below show.
            Assert.Equal(1000, timer.Interval)
            slide.DropDownItems("bSlideOFF").PerformClick()
            Assert.True(timer.Enabled)
            Assert.Equal(200, timer.Interval)
            ' Start and stop swap their availability, so only the one that applies is offered.
            Assert.False(slide.DropDownItems("bSlideOFF").Available)
            Assert.True(slide.DropDownItems("bSlideON").Available)
            box.Text = ""
            ' Empty text is replaced by 1000 and the interval follows, while text that is not a
            ' number leaves the interval as it was.
            Assert.Equal("1000", box.Text)
            Assert.Equal(1000, timer.Interval)
            box.Text = "x"
            Assert.Equal(1000, timer.Interval)
            box.Text = "200"
            Assert.Equal(200, timer.Interval)
            ' With no direction chosen yet, the show steps back, so 3/5 becomes 3/4; Pump allows
            ' ten seconds for the tick.
            Assert.True(Pump(Function() cal.Value <> #3/5/2004#))
            Assert.Equal(#3/4/2004#, cal.Value)
            slide.DropDownItems("bSlideForward").PerformClick()
            ' Choosing forward checks bNext, and the next tick moves 3/4 to 3/5.
            Assert.True(Ctl(f, "TB").Items("bNext").Checked)
            Assert.True(Pump(Function() cal.Value <> #3/4/2004#))
            Assert.Equal(#3/5/2004#, cal.Value)
            slide.DropDownItems("bSlideON").PerformClick()
            Assert.False(timer.Enabled)
            Assert.True(slide.DropDownItems("bSlideOFF").Available)
            ' Enter in the interval box starts the show.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box.TextBox, {New KeyEventArgs(Keys.Enter)})
            Assert.True(timer.Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData(True, 7)>
    <InlineData(False, 16)>
    Sub Skins_GiveToolbarAndStatusBarTheirImagesWhenOn(ByVal skinOn As Boolean, ByVal side As Integer)
        Dim skin As String = Path.Combine(Dir, "Skins", "Test")
        Directory.CreateDirectory(skin)
        Dim ini As New List(Of String) From {"[SKINS]", "MenuBar = True", "ToolBar = True", "StatusBar = True", "[TOOLBAR]"}
        Dim items As String() = {"bBack", "bNow", "bNext", "bDir", "bZip", "bSlide", "bSlideBack", "bSlideForward", "bSlideOFF", "bSlideON", "sbFileName", "sbFileSize", "sbImageSize"}
        For Each item As String In items
            ' Status bar items follow the toolbar ones in the list, so the [STATUSBAR] section
            ' opens before the first of them.
            If item = "sbFileName" Then ini.Add("[STATUSBAR]")
            ' The key is ico plus the name after its prefix: bBack gives icoBack, and sbFileName
            ' gives icoFileName.
            Dim key As String = "ico" & item.Substring(If(item.StartsWith("sb"), 2, 1))
            ini.Add(key & " = " & key & ".png")
            ' Each icon is 7x7, so an image of side 7 shows the skin was applied, while side 16 is
            ' what the items have with skins off.
            Using picture As New Bitmap(7, 7)
                picture.Save(Path.Combine(skin, key & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        File.WriteAllLines(Path.Combine(skin, "skin.ini"), ini)
        Prepare("2004-03-05", skin:="Test", skinOn:=skinOn)
        Using f As DGR = Open()
            Dim slide As Object = Ctl(f, "TB").Items("bSlide")
            For Each item As String In items
                ' Each name is looked up in the toolbar, then the slideshow drop-down, then the
                ' status bar; a name not in a collection gives Nothing, so If falls through to the
                ' next one.
                Dim found As ToolStripItem = If(Ctl(f, "TB").Items(item), If(slide.DropDownItems(item), Ctl(f, "SB").Items(item)))
                Assert.Equal(New Size(side, side), found.Image.Size)
            Next
        End Using
    End Sub

    <Fact> Sub Zip_MakesTheArchiveZipBesideTheArchiveFolder()
        Prepare("2004-03-05")
        Strip(Path.Combine(Dir, "Garfield"), #3/5/2004#, 600, 180, 1024)
        Dim zip As String = Path.Combine(Dir, "Garfield.zip")
        File.Delete(zip)
        Using f As DGR = Open()
            Ctl(f, "TB").Items("bZip").PerformClick()
            ' Pump gives the zip up to ten seconds to appear before the check fails.
            Assert.True(Pump(Function() File.Exists(zip)))
            ' A zip stores its entry names uncompressed, with forward slashes, so the entry path
            ' can be found in the raw bytes.
            Assert.Contains("Garfield/2004/ga040305.gif", Text.Encoding.ASCII.GetString(File.ReadAllBytes(zip)))
        End Using
    End Sub
End Class
