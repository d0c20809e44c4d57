' The live putt display: each field kind that a layout can name, drawn from the files the
' simulator writes.
Public Class PuttDisplayTests
    Private Shared ReadOnly NL As String = Environment.NewLine
    ''' <summary>
    ''' The third field climbs from 0 to 0.02 to 0.05, a net rise of 0.05 m, about 1.97 in, shown as
    ''' 2 in up.
    ''' </summary>
    Private Shared ReadOnly UpPath() As String = {"0,0,0,0,1", "1,0,0.02,0,0", "2,0,0.05,0,0"}

    <Fact>
    Public Sub HoleFieldsRedrawOnlyWhenTheMonitoredFileChanges()
        Using o As New Overlay("$FORMATEDHOLENUM$,$FORMATEDHOLEDESC$")
            ' The number is the text after "Hole "; 21 expects TH HOLE, not ST HOLE, so the suffix
            ' is not picked by the last digit alone.
            For Each sCase As String() In {({"1", "ST HOLE"}), ({"2", "ND HOLE"}), ({"3", "RD HOLE"}), ({"21", "TH HOLE"})}
                o.Putt("Hole " & sCase(0), "0")
                Assert.Equal(sCase(0), o.Form.lblH1.Text)
                Assert.Equal(sCase(1), o.Form.lblV1.Text)
            Next
            ' Changing the label by hand and then waiting shows that a timer tick with no new
            ' monitored file does not redraw it.
            o.Form.lblH1.Text = "unchanged"
            Overlay.Pump(300)
            Assert.Equal("unchanged", o.Form.lblH1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LengthOfPuttIsThe3DPathInFeetOrInches()
        Using o As New Overlay("$FORMATEDLENGTHOFPUTT$")
            ' Read as metres, the straight 5 m step (3 and 4 on two axes) is 16.4 ft, shown as 16
            ' ft.
            o.Putt("Hole 1", "0", "0,0,0", "3,0,4")
            Assert.Equal("16ꜰᴛ", o.Form.lblH1.Text)
            ' 0.5 m is 19.7 in, so the length shows in feet and inches: 1 ft 8 in.
            o.Putt("Hole 1", "0", "0,0,0", "0,0.5,0")
            Assert.Equal("1ꜰᴛ 8ɪɴ", o.Form.lblH1.Text)
            ' Three points give 0.1 + 0.2 = 0.3 m, about 11.8 in; under a foot the whole length is
            ' given in inches.
            o.Putt("Hole 1", "0", "0,0,0", "0.1,0,0", "0.3,0,0")
            Assert.Equal("12ɪɴ", o.Form.lblH1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BreakUnderTheMinimumShowsTheStraightLabel()
        Using o As New Overlay("$FORMATEDBREAK$", "PuttMinReportedBreak=0.2", "PuttStraightLabel=Dead")
            ' 0.3 m of break is 11.8 in, shown as 12 in.
            o.Putt("Hole 1", "0.3")
            Assert.Equal("12ɪɴ", o.Form.lblH1.Text)
            ' 0.15 m of break to the other side is under the 0.2 minimum, so the straight label
            ' shows.
            o.Putt("Hole 1", "-0.15")
            Assert.Equal("Dead", o.Form.lblH1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StrengthComparesTheLaunchSpeedWithTheShippedTable()
        Using o As New Overlay("$FORMATEDSTRENGTH$")
            ' 10 ft at stimp 10 needs 1.83 m/s.
            o.Putt("Hole 1", "0", "0,0,0,0,2.196", "0,3.048,0,0,0")
            Assert.Equal("120.0%", o.Form.lblH1.Text)
            ' A shot with no path file is expected to read 100.0%.
            o.Putt("Hole 1", "0")
            Assert.Equal("100.0%", o.Form.lblH1.Text)
        End Using
        ' With no STIMP the strength reads 0 and the labels after it are still drawn.
        Using o As New Overlay("$FORMATEDSTRENGTH$,After", "STIMP=")
            ' An empty STIMP gives a strength of 0 and does not stop the later labels from being
            ' drawn.
            o.Putt("Hole 1", "0", "0,0,0,0,2.196", "0,3.048,0,0,0")
            Assert.Equal("0.0%", o.Form.lblH1.Text)
            Assert.Equal("After", o.Form.lblV1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HeightChangeShowsUpOrDownWithTheArrowOrTheLevelLabel()
        Using o As New Overlay("$FORMATEDHGTCHANGE$")
            Dim f As Form1 = o.Form
            o.Putt("Hole 1", "0", UpPath)
            Assert.Equal("2ɪɴ" & NL & "ᴜᴘ", f.lblH1.Text)
            Assert.True(f.picUpDown.Visible)
            Assert.NotNull(f.picUpDown.Image)
            ' The arrow sits just right of the label, 10 px below its top.
            Assert.Equal(New Point(f.lblH1.Right, f.lblH1.Top + 10), f.picUpDown.Location)
            ' A 0.1 m drop is 3.9 in, shown as 4 in down.
            o.Putt("Hole 1", "0", "0,0,0", "1,0,-0.1")
            Assert.Equal("4ɪɴ" & NL & "ᴅᴏᴡɴ", f.lblH1.Text)
            Assert.True(f.picUpDown.Visible)
            ' A 0.005 m rise, 0.2 in, falls under the default minimum, so the level label shows
            ' and the arrow is hidden.
            o.Putt("Hole 1", "0", "0,0,0", "1,0,0.005")
            Assert.Equal("Level", f.lblH1.Text)
            Assert.False(f.picUpDown.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub HeightTravelCountsEveryRiseAndFallInPlainUnits()
        Using o As New Overlay("$FORMATEDHGTTRAVEL$,$FORMATEDHGTCHANGE$", "SUBSCRIPT=False")
            ' Travel adds each rise and fall: 0.04 up plus 0.06 down is 0.10 m, 3.9 in, while the
            ' net change is 0.02 m down, 0.8 in. With SUBSCRIPT False the units are plain
            ' capitals.
            o.Putt("Hole 1", "0", "0,0,0", "1,0,0.04", "2,0,-0.02")
            Assert.Equal("4IN", o.Form.lblH1.Text)
            Assert.Equal("1IN" & NL & "DOWN", o.Form.lblV1.Text)
            Assert.True(o.Form.picUpDown.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickingTheArrowTurnsItOffAndOn()
        Using o As New Overlay("$FORMATEDHGTCHANGE$")
            Dim pic As PictureBox = o.Form.picUpDown
            o.Putt("Hole 1", "0", UpPath)
            ' The double-click clears the image and saves 1; the next shot keeps it cleared, and a
            ' second double-click restores it and saves 0.
            Overlay.Raise(pic, "DoubleClick")
            Assert.Null(pic.Image)
            Assert.Equal("1", Overlay.Saved("SupressUpDownArrow"))
            o.Putt("Hole 2", "0", UpPath)
            Assert.Null(pic.Image)
            Overlay.Raise(pic, "DoubleClick")
            Assert.NotNull(pic.Image)
            Assert.Equal("0", Overlay.Saved("SupressUpDownArrow"))
        End Using
    End Sub
End Class
