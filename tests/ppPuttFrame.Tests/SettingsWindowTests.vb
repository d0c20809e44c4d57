' The settings window, opened from the overlay, and what each of its controls does there.
Public Class SettingsWindowTests
    ''' <summary>
    ''' A 10 ft (3.048 m) path launched at 2.196 m/s that rises 0.05 m, about 2 in.
    ''' </summary>
    Private Shared ReadOnly UpPath() As String = {"0,0,0,0,2.196", "0,3.048,0.05,0,0"}

    <Fact>
    Public Sub OpensOneWindowAtATimeFilledFromTheSettingsFile()
        ' The STIMP of 10 the window shows comes from the default that Overlay adds after these
        ' settings.
        Using o As New Overlay("Heading", "LayoutOptions=1 - Putt,2 - Hole", "PuttMinReportedHgtChange=0.02",
                               "PuttLevelLabel=Flat", "PuttMinReportedBreak=0.03", "PuttStraightLabel=Dead", "SupressUpDownArrow=1")
            Dim s As frmSettings = o.Settings()
            ' Each comma-separated LayoutOptions entry becomes one item of cboLine1.
            Assert.Equal({"1 - Putt", "2 - Hole"}, s.cboLine1.Items.Cast(Of String)())
            Assert.Equal({"10", "0.02", "Flat", "0.03", "Dead"}, {s.txtStimp.Text, s.txtMinReportHgt.Text, s.txtLevelText.Text, s.txtMinReportBrk.Text, s.txtStraightText.Text})
            Assert.True(s.chkSuppressArrow.Checked)
            ' Settings returns the single visible owned window, so a second double-click reuses
            ' the open one, and only closing it lets a new one open.
            Assert.Same(s, o.Settings())
            s.Close()
            Assert.NotSame(s, o.Settings())
        End Using
    End Sub

    <Fact>
    Public Sub PickingAConfigurationSetReloadsThatLayout()
        Using o As New Overlay("Putt", "Layout2=Hole", "LayoutOptions=1 - Putt,2 - Hole")
            o.Putt("Hole 1", "0")
            ' Index 1 is "2 - Hole"; the saved LayoutMode becomes 2 and the overlay redraws from
            ' Layout2.
            o.Settings().cboLine1.SelectedIndex = 1
            Overlay.Pump(300)
            Assert.Equal("2", Overlay.Saved("LayoutMode"))
            Assert.Equal("Hole", o.Form.lblH1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheFieldsAndTheOverlayUsesThem()
        Using o As New Overlay("$FORMATEDHGTCHANGE$,$FORMATEDBREAK$,$FORMATEDSTRENGTH$")
            o.Putt("Hole 1", "0.15", UpPath)
            Dim s As frmSettings = o.Settings()
            s.txtStimp.Text = "12"
            s.txtMinReportHgt.Text = "0.1"
            s.txtLevelText.Text = "Flat, even"
            s.txtMinReportBrk.Text = "0.2"
            s.txtStraightText.Text = "Dead"
            ' After saving, the overlay redraws with the new values: the 0.05 m rise is under 0.1,
            ' the 0.15 break is under 0.2, and stimp 12 turns the same shot into 131.4%, meaning
            ' about 1.67 m/s is now needed. The comma in "Flat, even" stays inside one value.
            s.btnSave.PerformClick()
            Overlay.Pump(300)
            Assert.Equal("Flat, even", Overlay.Saved("PuttLevelLabel"))
            Assert.Equal({"Flat, even", "Dead", "131.4%"}, {o.Form.lblH1.Text, o.Form.lblV1.Text, o.Form.lblH2.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ForceAlwaysOnTopSetsTopMostAndSavesIt()
        Using o As New Overlay("Heading")
            Dim s As frmSettings = o.Settings()
            ' The box acts at once, with no Save: TopMost changes and ONTOP is written as True or
            ' False.
            s.chkOnTop.Checked = True
            Assert.True(o.Form.TopMost)
            Assert.Equal("True", Overlay.Saved("ONTOP"))
            s.chkOnTop.Checked = False
            Assert.False(o.Form.TopMost)
            Assert.Equal("False", Overlay.Saved("ONTOP"))
        End Using
    End Sub

    <Fact>
    Public Sub EnableScreenHolesCutsAndClearsBothHoles()
        Using o As New Overlay("Heading")
            Dim f As Form1 = o.Form
            ' Each point lies 5 px inside a hole box; a point outside the form's region means that
            ' hole is cut out.
            Dim pts() As Point = {f.picHole.Location + New Size(5, 5), f.picHole2.Location + New Size(5, 5)}
            ' Both holes start cut.
            Assert.All(pts, Sub(pt) Assert.False(f.Region.IsVisible(pt)))
            Dim s As frmSettings = o.Settings()
            s.chkScreenHoles.Checked = False
            Assert.All(pts, Sub(pt) Assert.True(f.Region.IsVisible(pt)))
            s.chkScreenHoles.Checked = True
            Assert.All(pts, Sub(pt) Assert.False(f.Region.IsVisible(pt)))
        End Using
    End Sub

    <Fact>
    Public Sub DisplayHolesShowsTheBoxesAndOutlinesTheLabels()
        Using o As New Overlay("Heading")
            Dim f As Form1 = o.Form
            Dim s As frmSettings = o.Settings()
            ' Checking shows both hole boxes and gives the labels a single border; unchecking
            ' hides the boxes and removes the border.
            s.chkDisplayHoles.Checked = True
            Assert.True(f.picHole.Visible And f.picHole2.Visible)
            Assert.Equal(BorderStyle.FixedSingle, f.lblV4.BorderStyle)
            s.chkDisplayHoles.Checked = False
            Assert.False(f.picHole.Visible Or f.picHole2.Visible)
            Assert.Equal(BorderStyle.None, f.lblV4.BorderStyle)
        End Using
    End Sub

    <Fact>
    Public Sub SuppressArrowKeepsTheArrowOffUntilUnchecked()
        Using o As New Overlay("$FORMATEDHGTCHANGE$")
            Dim pic As PictureBox = o.Form.picUpDown
            o.Putt("Hole 1", "0", UpPath)
            Dim s As frmSettings = o.Settings()
            s.chkSuppressArrow.Checked = True
            Assert.Null(pic.Image)
            Assert.Equal("1", Overlay.Saved("SupressUpDownArrow"))
            ' A new shot does not bring the arrow back while the box stays checked.
            o.Putt("Hole 2", "0", UpPath)
            Assert.Null(pic.Image)
            s.chkSuppressArrow.Checked = False
            ' Unchecking restores the image once the timers run and saves 0.
            Overlay.Pump(300)
            Assert.NotNull(pic.Image)
            Assert.Equal("0", Overlay.Saved("SupressUpDownArrow"))
        End Using
    End Sub

    <Fact>
    Public Sub NudgePanelMovesPlayAndResizesProfile()
        Using o As New Overlay("Heading")
            Dim f As Form1 = o.Form
            Dim rPlay As Rectangle = f.picHole.Bounds
            Dim rProfile As Rectangle = f.picHole2.Bounds
            Dim s As frmSettings = o.Settings()
            ' Right and down move the play box one pixel each way.
            Overlay.Raise(s.lblRgt, "Click")
            Overlay.Raise(s.lblDn, "Click")
            ' After lblControl, and with chkMove cleared, left and up leave the play box alone and
            ' shrink the profile box by one pixel each way.
            Overlay.Raise(s.lblControl, "Click")
            s.chkMove.Checked = False
            Overlay.Raise(s.lblLft, "Click")
            Overlay.Raise(s.lblUp, "Click")
            rPlay.Offset(1, 1)
            rProfile.Size -= New Size(1, 1)
            Assert.Equal(rPlay, f.picHole.Bounds)
            Assert.Equal(rProfile, f.picHole2.Bounds)
        End Using
    End Sub
End Class
