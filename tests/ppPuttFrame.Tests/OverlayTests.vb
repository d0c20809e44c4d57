''' <summary>
''' Checks what starting the overlay does with the settings file: window and box positions, label
''' layout, fonts and colours, the saved layout mode, defaults for empty values, and creating the
''' file when it is missing. Two tests build the overlay through Overlay, which writes its settings
''' before Form1 is shown; the third shows a bare Form1 with no settings file.
''' </summary>
Public Class OverlayTests

    <Fact>
    Public Sub StartAppliesTheSettingsAndSavesTheArgumentAsLayoutMode()
        Dim sL As String = "Layout" & Overlay.Mode
        ' PuttFramePos lands as Rectangle(20, 10, ...), so its first two numbers are top then
        ' left, and the hole box does the same. The label start keeps left then top and puts lblV1
        ' right after lblH1 (50 + 120 = 170). The \n is a literal backslash pair turned into a
        ' line break, and the comma splits the layout between lblH1 and lblV1.
        Using o As New Overlay("Plain\nText,$ROUNDNAME$", "ONTOP=True", sL & "PuttFramePos=10,20,300,400",
                               "PuttFrameHole1Pos=30,40,50,60", "PuttFrameLabelsFonts=Arial,12,Bold,Right,#FFFFFF",
                               sL & "PuttFrameLabelsStart1=50,100,120,80", sL & "PuttFrameLabelsStart2=50,200,120,80", sL & "PuttFrameLabelsFonts2=Arial,14,Regular,Centred,#FF0000")
            o.Putt("Hole 3", "0")
            Dim f As Form1 = o.Form
            Assert.Equal(Overlay.Mode, Overlay.Saved("LayoutMode"))
            Assert.True(f.TopMost)
            Assert.Equal(New Rectangle(20, 10, 300, 400), f.Bounds)
            Assert.Equal(New Rectangle(40, 30, 50, 60), f.picHole.Bounds)
            Assert.Equal(New Rectangle(50, 100, 120, 110), f.lblH1.Bounds)
            Assert.Equal(New Rectangle(170, 100, 80, 55), f.lblV1.Bounds)
            Assert.Equal("Plain" & Environment.NewLine & "Text", f.lblH1.Text)
            Assert.Equal("Practice", f.lblV1.Text)
            Assert.Equal(ContentAlignment.TopRight, f.lblH1.TextAlign)
            Assert.Equal(Color.FromArgb(255, 255, 255, 255), f.lblH1.ForeColor)
            Assert.Equal(Color.FromArgb(255, 170, 170, 170), f.lblV1.ForeColor)
            Assert.Equal(Color.FromArgb(255, 255, 0, 0), f.lblV2.ForeColor)
            Assert.Equal(ContentAlignment.TopCenter, f.lblH2.TextAlign)
            Assert.Equal(14.0F, f.lblH2.Font.Size)
            ' An element with an empty value shows as empty.
            IO.File.WriteAllText(o.Dir & "/SinglePutt.xml", "<PUTT><ROUNDNAME></ROUNDNAME><HOLENUM>Hole 3</HOLENUM></PUTT>")
            ' Rewriting the monitored file with no new shot is still picked up once the timers
            ' run.
            Overlay.Pump(300)
            Assert.Equal("", f.lblV1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AMissingSettingsFileIsCreatedByTheFirstSave()
        ' The settings file is shared by every test; the assembly attribute keeps the tests from
        ' running side by side while it is gone.
        IO.File.Delete(Overlay.SettingsFile)
        Using f As New Form1()
            f.Show()
            Overlay.Pump(100)
            Assert.Equal(Overlay.Mode, Overlay.Saved("LayoutMode"))
        End Using
    End Sub

    <Fact>
    Public Sub EmptyOrMissingSettingsTakeTheDefaults()
        ' An empty PuttLevelLabel counts as missing, so the level text falls back to Level; with
        ' no minimums given, a 0.001 break and a 0.005 rise both fall under the defaults.
        Using o As New Overlay("$FORMATEDHGTCHANGE$,$FORMATEDBREAK$", "PuttLevelLabel=")
            o.Putt("Hole 1", "0.001", "0,0,0,0,1", "1,0,0.005,0,0")
            Assert.Equal("Level", o.Form.lblH1.Text)
            Assert.Equal("Straight", o.Form.lblV1.Text)
        End Using
    End Sub
End Class
