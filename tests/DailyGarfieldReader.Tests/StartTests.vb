''' <summary>
''' Checks that DGR opens with the bounds, date, picture size mode and slideshow interval that
''' Prepare writes to dgr.ini. It also checks that File, Exit disposes the form and leaves settings
''' that the next Open reads back, and that Help, About shows a dialog that its OK button closes.
''' </summary>
Public Class StartTests
    <Fact> Sub Start_OpensWithBoundsDateAndIntervalOfIni()
        Prepare("2004-03-05")
        Using f As DGR = Open()
            ' Rectangle takes x, y, width and height, so Left = 30 and Top = 40 of the ini come
            ' first as 30, 40.
            Assert.Equal(New Rectangle(30, 40, 620, 300), f.Bounds)
            Assert.Equal(#3/5/2004#, Ctl(f, "Cal").Value)
            ' SizeMode = 4 in the ini is the numeric value of PictureBoxSizeMode.Zoom.
            Assert.Equal(PictureBoxSizeMode.Zoom, Ctl(f, "Pic").SizeMode)
            Assert.Equal("5000", Ctl(f, "TB").Items("bSlide").DropDownItems("bSlideTimer").Text)
        End Using
    End Sub

    <Fact> Sub Exit_ClosesAndSavesWhatTheNextStartReads()
        Prepare("2004-03-05")
        Dim f As DGR = Open()
        Ctl(f, "Cal").Value = #3/1/2004#
        f.Bounds = New Rectangle(55, 66, 640, 333)
        Ctl(f, "MB").Items("mFile").DropDownItems("mExit").PerformClick()
        Assert.True(f.IsDisposed)
        Using again As DGR = Open()
            Assert.Equal(New Rectangle(55, 66, 640, 333), again.Bounds)
            Assert.Equal(#3/1/2004#, Ctl(again, "Cal").Value)
        End Using
    End Sub

    <Fact> Sub About_OpensAndOKClosesIt()
        Prepare("2004-03-05")
        Using f As DGR = Open()
            Ctl(f, "MB").Items("mHelp").DropDownItems("mAbout").PerformClick()
            Dim about As Form = Application.OpenForms("About")
            Assert.True(about.Visible)
            ' My.Application.Info tells of the exe that was started: here, the test runner.
            Assert.NotEqual("", about.Controls("lTitle").Text)
            CType(about.Controls("bOK"), Button).PerformClick()
            Assert.True(about.IsDisposed)
        End Using
    End Sub
End Class
