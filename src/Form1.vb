' Runs a borderless overlay window that polls a data file and shows values from it in eight labels
' arranged as four pairs, lblH1/lblV1 to lblH4/lblV4. Form1_Load stores any command-line layout
' name, and a one-shot start timer then calls RestoreScreenPos. That method loads the layout
' definition, window, hole and label positions, fonts and thresholds from PuttFrameSettings.txt.
' TimerRefresh then reads the monitored file and, whenever its text changes, reads the matching
' shot CSV and fills each label with literal text or with a value from GetCalculatedValue. A
' settings window, opened by double-clicking lblH1, sends command tokens back through
' RefreshSettings and lends its nudge controls to move or resize the two hole pictures.
Option Explicit On
Option Infer Off

Public Class Form1
    ''' <summary>
    ''' Full path of the file polled by TimerRefresh, taken from the SinglePuttXML setting on each
    ''' RestoreScreenPos; while it does not exist every tick does nothing.
    ''' </summary>
    Private _sMonitorfile As String
    ''' <summary>
    ''' Text of the monitored file as last shown. A tick that reads identical text skips all work,
    ''' so setting this to empty forces the next tick to redraw every label.
    ''' </summary>
    Private _sLastContents As String = ""
    ''' <summary>
    ''' Raw command-line text; when not empty, Load stores it as the LayoutMode setting before the
    ''' first restore.
    ''' </summary>
    Private _sCommand As String = ""
    ''' <summary>
    ''' Whole first line of the current shot CSV; CalcShotStrength reads the shot speed from its
    ''' field 4.
    ''' </summary>
    Private _sPuttInitialConditions As String = ""
    ''' <summary>
    ''' Net height change in metres at or below which FORMATEDHGTCHANGE shows the level label
    ''' instead of an UP or DOWN distance; reloaded from settings on every restore.
    ''' </summary>
    Private _dMinReportedHgt As Double = 0.01
    Private _sMinReportedLabel As String = "Level"
    ''' <summary>
    ''' Break in metres below which FORMATEDBREAK shows the straight text instead of a distance.
    ''' </summary>
    Private _dMinReportedBreak As Double = 0.01
    Private _sStraightBreakText As String = "Straight"

    ''' <summary>
    ''' When True, DisplayUpDownGraphic still shows and moves the arrow box but does not load an
    ''' image into it.
    ''' </summary>
    Private _bSupressArrow As Boolean = False
    ''' <summary>
    ''' The settings window, kept so repeated double-clicks reuse it until it reports itself closed.
    ''' </summary>
    Private _frmSettings As frmSettings = Nothing
    ''' <summary>
    ''' Layout name; keys for the window position, label starts, pair fonts and background are
    ''' prefixed with "Layout" plus this name.
    ''' </summary>
    Private _sLayoutMode As String = ""
    ''' <summary>
    ''' Comma-separated list of up to eight label fields for the current layout, read from the key
    ''' "Layout" plus the layout name.
    ''' </summary>
    Private _sLayoutDef As String = ""

    ''' <summary>
    ''' Reacts to fixed command tokens from the settings window, and any other token is ignored. ALL
    ''' reloads every setting, and the ON/OFF pairs switch topmost, the see-through holes, the hole
    ''' pictures together with label outlines, and arrow suppression.
    ''' </summary>
    Private Sub RefreshSettings(sSpecificSetting As String)
        If sSpecificSetting = "ALL" Then
            RestoreScreenPos()
        End If

        If sSpecificSetting = "ONTOP-ON" Then
            Me.TopMost = True
        End If

        If sSpecificSetting = "ONTOP-OFF" Then
            Me.TopMost = False
        End If

        If sSpecificSetting = "HOLES-ON" Then
            GenerateHoleInForm()
        End If

        If sSpecificSetting = "HOLES-OFF" Then
            ClearFormHoles()
        End If

        If sSpecificSetting = "HOLEPIC-ON" Then
            picHole.Visible = True
            picHole2.Visible = True
            OutlineLabels(True)
        End If

        If sSpecificSetting = "HOLEPIC-OFF" Then
            picHole.Visible = False
            picHole2.Visible = False
            OutlineLabels(False)
        End If

        If sSpecificSetting = "ARROWSUPRESS-ON" Then
            _bSupressArrow = True
            ' Dropping the image hides the arrow at once, since DisplayUpDownGraphic loads no new
            ' one while suppression is on.
            picUpDown.Image = Nothing
        End If

        If sSpecificSetting = "ARROWSUPRESS-OFF" Then
            _bSupressArrow = False
            ' Clearing the last contents makes the next refresh tick redraw, which loads the arrow
            ' image again.
            _sLastContents = ""
        End If
    End Sub

    ' *********************************************************************************
    ' Generates holes for the actual screen area accualby being displayed
    ' *********************************************************************************
    Private Sub GenerateHoleInForm()
        ' Builds the window region as the full form rectangle minus the bounds of both hole
        ' pictures, so those two areas show whatever lies behind the form. The bounds are client
        ' coordinates, which match window coordinates because Load removes the border.
        Dim gPath As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath()
        gPath.AddRectangle(picHole.Bounds)
        gPath.AddRectangle(picHole2.Bounds)

        Dim region As Region = New Region(New Rectangle(Point.Empty, Me.Size))
        region.Exclude(gPath)
        MyBase.Region = region
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub ClearFormHoles()
        ' Gives back a solid region covering the current size, which undoes the holes.
        Me.Region = New Region(New Rectangle(Point.Empty, Me.Size))
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Function getLocalSettings(s As String, Optional sDefault As String = "") As String
        ' Reads one key from PuttFrameSettings.txt in the PuttFrameResources folder beside the
        ' application. An empty result is replaced by the default, so a stored empty value cannot
        ' be told apart from a missing key.
        Dim sFile As String = pelritoUtils.getAppPath & "\PuttFrameResources\PuttFrameSettings.txt"
        Dim sVal As String = pelritoUtils.GetSetting(s, sFile, -1)
        If sVal = "" Then sVal = sDefault
        Return sVal
    End Function

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub setLocalSettings(s As String, v As String)
        ' Writes one key to the same file that getLocalSettings reads.
        Dim sFile As String = pelritoUtils.getAppPath & "\PuttFrameResources\PuttFrameSettings.txt"
        pelritoUtils.SetSetting(s, v, sFile)
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The start timer fires once after half a second and runs the first RestoreScreenPos,
        ' which applies the saved layout after Load has returned.
        TimerStart.Interval = 500
        TimerStart.Enabled = True

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        ' Polling starts now, but each tick exits early until RestoreScreenPos has set the monitor
        ' file and the layout definition.
        TimerRefresh.Enabled = True

        ' A launch argument becomes the stored layout name. It is written before the start timer
        ' fires, so the first restore uses it and later launches without an argument keep it.
        _sCommand = Command()
        If _sCommand <> "" Then
            setLocalSettings("LayoutMode", _sCommand)
        End If
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub SetSingleFont(i As Integer, sFontStyle As String)
        Dim sFontName As String
        Dim sFontSize As String
        Dim sFontBold As String
        Dim sFontJust As String
        Dim sFontRGB As String

        ' Style text is name,size,Bold,justification,#RRGGBB, for example
        ' "Name,24,Bold,Centred,#FFFF00". Only the exact text "Bold" makes the font bold, and only
        ' "Centred" and "Right" change alignment; any other value aligns left.
        sFontName = pelritoUtils.getCSVField(0, sFontStyle, ",")
        sFontSize = pelritoUtils.getCSVField(1, sFontStyle, ",")
        sFontBold = pelritoUtils.getCSVField(2, sFontStyle, ",")
        sFontJust = pelritoUtils.getCSVField(3, sFontStyle, ",")
        sFontRGB = pelritoUtils.getCSVField(4, sFontStyle, ",")
        ' A missing colour defaults to white.
        If sFontRGB = "" Then sFontRGB = "#FFFFFF"

        ' get control
        Dim o As Control = GetNumberedControl(i)

        ' Set Font
        Dim fStyle As FontStyle = FontStyle.Regular
        If sFontBold = "Bold" Then fStyle = FontStyle.Bold
        ' A size that is not a number makes Convert.ToSingle throw, and no caller in this class
        ' catches it during a restore.
        o.Font = New Font(sFontName, Convert.ToSingle(sFontSize), fStyle)

        ' Set alignment
        If sFontJust = "Centred" Then
            CType(o, Label).TextAlign = ContentAlignment.TopCenter
        Else
            If sFontJust = "Right" Then
                CType(o, Label).TextAlign = ContentAlignment.TopRight
            Else
                CType(o, Label).TextAlign = ContentAlignment.TopLeft
            End If
        End If

        ' set font colour
        If sFontRGB = "" Then Exit Sub

        With CType(o, Label)
            ' With an odd i, as for the lblV labels, a white setting is drawn grey (#AAAAAA) while
            ' the lblH labels stay white.
            If pelritoUtils.isOdd(i) And sFontRGB = "#FFFFFF" Then
                sFontRGB = "#AAAAAA"
            End If

            ' "#" becomes "&H" so Val reads the colour as hex. For example, "#AAAAAA" gives
            ' 11184810, drawn opaque.
            Dim lRGB As Long = CType(Conversion.Val(sFontRGB.Replace("#", "&H")), Long)
            .ForeColor = Color.FromArgb(255, Color.FromArgb(CInt(lRGB)))
        End With
    End Sub
    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub SetAllLabelFonts(sFontStyle As String)
        ' Applies one style to all eight labels; RestoreScreenPos calls this before the per-pair
        ' styles so those can override it.
        For i As Integer = 0 To 7
            SetSingleFont(i, sFontStyle)
        Next
    End Sub
    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub OutlineLabels(bOutline As Boolean)
        ' Gives every label a single-line border while the hole pictures are shown, and removes it
        ' when they are hidden.
        For i As Integer = 0 To 7
            Dim lbl As Label = CType(GetNumberedControl(i), Label)
            If bOutline Then
                lbl.BorderStyle = BorderStyle.FixedSingle
            Else
                lbl.BorderStyle = BorderStyle.None
            End If
        Next i
    End Sub
    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub SaveScreenPos()

        Dim s As String

        ' Main form position
        s = Me.Top & "," & Me.Left & "," & Me.Width & "," & Me.Height
        ' Position is saved as Top,Left,Width,Height, the order RestoreScreenPos reads back. Only
        ' the window position is keyed by layout, so all layouts share the hole positions.
        setLocalSettings("Layout" & _sLayoutMode & "PuttFramePos", s)

        ' Hole 1
        s = picHole.Top & "," & picHole.Left & "," & picHole.Width & "," & picHole.Height
        setLocalSettings("PuttFrameHole1Pos", s)

        ' Hole 2
        s = picHole2.Top & "," & picHole2.Left & "," & picHole2.Width & "," & picHole2.Height
        setLocalSettings("PuttFrameHole2Pos", s)

    End Sub
    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub RestoreScreenPos()
        ' Records whether the saved position is FullScreen, because the see-through holes are only
        ' cut in that case.
        Dim bFrameSetToFullScreen As Boolean = False
        Dim sLabelStyle As String = ""
        Dim sTemp As String = ""

        Me.SuspendLayout()

        ' sure arrow is not displayed
        picUpDown.Visible = False

        ' Get layout details
        _sLayoutMode = getLocalSettings("LayoutMode", "")
        ' Layout-specific keys are built from this prefix. For layout mode "A" the definition
        ' comes from "LayoutA" and the window position from "LayoutAPuttFramePos".
        Dim sLayoutMode As String = "Layout" & _sLayoutMode
        _sLayoutDef = getLocalSettings(sLayoutMode, "")


        ' any differences beteen displaying as a number and value being suppressed
        _dMinReportedHgt = pelritoUtils.ToDouble(getLocalSettings("PuttMinReportedHgtChange", "0.01"))
        _sMinReportedLabel = getLocalSettings("PuttLevelLabel", "Level")
        _dMinReportedBreak = pelritoUtils.ToDouble(getLocalSettings("PuttMinReportedBreak", "0.01"))
        _sStraightBreakText = getLocalSettings("PuttStraightLabel", "Straight")

        ' main window positions
        sTemp = getLocalSettings(sLayoutMode & "PuttFramePos", "FullScreen")
        ' A missing position key also counts as FullScreen, so a new layout starts maximised.
        If sTemp = "FullScreen" Then
            Me.WindowState = FormWindowState.Maximized
            bFrameSetToFullScreen = True
        Else
            Me.WindowState = FormWindowState.Normal
            ' The stored order is Top,Left,Width,Height, matching SaveScreenPos.
            Me.Top = pelritoUtils.getCSVFieldI(0, sTemp, ",")
            Me.Left = pelritoUtils.getCSVFieldI(1, sTemp, ",")
            Me.Width = pelritoUtils.getCSVFieldI(2, sTemp, ",")
            Me.Height = pelritoUtils.getCSVFieldI(3, sTemp, ",")
        End If

        ' label font - All
        sTemp = getLocalSettings("PuttFrameLabelsFonts", "")
        ' The all-label style is applied first so the per-pair styles further down can override
        ' it.
        If sTemp <> "" Then
            SetAllLabelFonts(sTemp)
        End If

        ' Hole 1 - pic box
        sTemp = getLocalSettings("PuttFrameHole1Pos", "")
        If sTemp <> "" Then
            ' Hole positions use the same Top,Left,Width,Height order and are not keyed by layout.
            picHole.Top = pelritoUtils.getCSVFieldI(0, sTemp, ",")
            picHole.Left = pelritoUtils.getCSVFieldI(1, sTemp, ",")
            picHole.Width = pelritoUtils.getCSVFieldI(2, sTemp, ",")
            picHole.Height = pelritoUtils.getCSVFieldI(3, sTemp, ",")
        End If

        ' Hole 2
        sTemp = getLocalSettings("PuttFrameHole2Pos", "")
        If sTemp <> "" Then
            picHole2.Top = pelritoUtils.getCSVFieldI(0, sTemp, ",")
            picHole2.Left = pelritoUtils.getCSVFieldI(1, sTemp, ",")
            picHole2.Width = pelritoUtils.getCSVFieldI(2, sTemp, ",")
            picHole2.Height = pelritoUtils.getCSVFieldI(3, sTemp, ",")
        End If


        ' label fonts
        '  Start with All, then hit the individual settings
        ' Start 1
        sTemp = getLocalSettings(sLayoutMode & "PuttFrameLabelsStart1", "")
        If sTemp <> "" Then
            ' Start strings are Left,Top,HWidth,VWidth, unlike the Top-first window format, and
            ' the V label sits on the same line directly after the H label. For example
            ' "100,50,200,80" puts lblH1 at left 100, top 50 and width 200, and lblV1 at left 300
            ' with width 80.
            lblH1.Top = pelritoUtils.getCSVFieldI(1, sTemp, ",")
            lblH1.Left = pelritoUtils.getCSVFieldI(0, sTemp, ",")
            lblH1.Width = pelritoUtils.getCSVFieldI(2, sTemp, ",")

            lblV1.Top = lblH1.Top
            lblV1.Left = lblH1.Left + pelritoUtils.getCSVFieldI(2, sTemp, ",")
            lblV1.Width = pelritoUtils.getCSVFieldI(3, sTemp, ",")

            ' The pair's own style is applied only when its start entry exists, and it overrides
            ' the all-label style for both labels of the pair.
            sLabelStyle = getLocalSettings(sLayoutMode & "PuttFrameLabelsFonts1", "")
            If sLabelStyle <> "" Then
                SetSingleFont(0, sLabelStyle)
                SetSingleFont(1, sLabelStyle)
            End If
        End If

        ' Start 2
        sTemp = getLocalSettings(sLayoutMode & "PuttFrameLabelsStart2", "")
        ' Pairs 2 to 4 repeat the pair 1 steps with their own keys and label indices.
        If sTemp <> "" Then
            lblH2.Top = pelritoUtils.getCSVFieldI(1, sTemp, ",")
            lblH2.Left = pelritoUtils.getCSVFieldI(0, sTemp, ",")
            lblH2.Width = pelritoUtils.getCSVFieldI(2, sTemp, ",")

            lblV2.Top = lblH2.Top
            lblV2.Left = lblH2.Left + pelritoUtils.getCSVFieldI(2, sTemp, ",")
            lblV2.Width = pelritoUtils.getCSVFieldI(3, sTemp, ",")

            sLabelStyle = getLocalSettings(sLayoutMode & "PuttFrameLabelsFonts2", "")
            If sLabelStyle <> "" Then
                SetSingleFont(2, sLabelStyle)
                SetSingleFont(3, sLabelStyle)
            End If
        End If

        ' Start 3
        sTemp = getLocalSettings(sLayoutMode & "PuttFrameLabelsStart3", "")
        If sTemp <> "" Then
            lblH3.Top = pelritoUtils.getCSVFieldI(1, sTemp, ",")
            lblH3.Left = pelritoUtils.getCSVFieldI(0, sTemp, ",")
            lblH3.Width = pelritoUtils.getCSVFieldI(2, sTemp, ",")

            lblV3.Top = lblH3.Top
            lblV3.Left = lblH3.Left + pelritoUtils.getCSVFieldI(2, sTemp, ",")
            lblV3.Width = pelritoUtils.getCSVFieldI(3, sTemp, ",")

            sLabelStyle = getLocalSettings(sLayoutMode & "PuttFrameLabelsFonts3", "")
            If sLabelStyle <> "" Then
                SetSingleFont(4, sLabelStyle)
                SetSingleFont(5, sLabelStyle)
            End If
        End If

        ' Start 4
        sTemp = getLocalSettings(sLayoutMode & "PuttFrameLabelsStart4", "")
        If sTemp <> "" Then
            lblH4.Top = pelritoUtils.getCSVFieldI(1, sTemp, ",")
            lblH4.Left = pelritoUtils.getCSVFieldI(0, sTemp, ",")
            lblH4.Width = pelritoUtils.getCSVFieldI(2, sTemp, ",")

            lblV4.Top = lblH4.Top
            lblV4.Left = lblH4.Left + pelritoUtils.getCSVFieldI(2, sTemp, ",")
            lblV4.Width = pelritoUtils.getCSVFieldI(3, sTemp, ",")

            sLabelStyle = getLocalSettings(sLayoutMode & "PuttFrameLabelsFonts4", "")
            If sLabelStyle <> "" Then
                SetSingleFont(6, sLabelStyle)
                SetSingleFont(7, sLabelStyle)
            End If
        End If

        ' Background
        sTemp = getLocalSettings(sLayoutMode & "PuttFrameBkgnd", "")
        ' The new image is assigned before the old one is disposed, so the form never holds a
        ' disposed image; a missing file leaves the current background in place.
        If sTemp <> "" And System.IO.File.Exists(sTemp) Then
            Dim imgOld As Image = Me.BackgroundImage
            Me.BackgroundImage = New Bitmap(sTemp)
            If Not imgOld Is Nothing Then imgOld.Dispose()
        End If

        ' Monitor file
        _sMonitorfile = getLocalSettings("SinglePuttXML", "")
        ' Clearing the last contents makes the next tick redraw all labels with the layout just
        ' loaded.
        _sLastContents = ""

        ' reset holes
        If bFrameSetToFullScreen Then
            ' Holes are only cut when the window is maximised; a sized window gets a solid region.
            GenerateHoleInForm()
        Else
            ClearFormHoles()
        End If

        Me.ResumeLayout()
    End Sub

    ' *********************************************************************************
    ' General
    ' *********************************************************************************
    Private Sub lnkFix_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Stores the current window and hole positions under the keys RestoreScreenPos reads.
        SaveScreenPos()
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub lblControl_Click(sender As Object, e As EventArgs) Handles lblControl.Click
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Function SelectControl() As Control
        ' Chooses the hole picture the nudge arrows act on: picHole2 for "Profile", otherwise
        ' picHole, including for any other text.
        Dim cTemp As Control = picHole
        If lblControl.Text = "Play" Then cTemp = picHole
        If lblControl.Text = "Profile" Then cTemp = picHole2
        Return cTemp
    End Function


    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub AdjustControlPos(c As Control, LR As Integer, UD As Integer)
        ' Shifts the control by the given offsets in pixels; the arrow handlers pass 1 or -1.
        c.Left = c.Left + LR
        c.Top = c.Top + UD
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub AdjustControlSize(c As Control, W As Integer, H As Integer)
        ' Changes width and height by the given amounts; the arrow handlers pass 1 or -1.
        c.Width = c.Width + W
        c.Height = c.Height + H
    End Sub
    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub lblLft_Click(sender As Object, e As EventArgs) Handles lblLft.Click
        Dim c As Control = SelectControl()
        ' With Move checked each click shifts the selected picture one pixel left; otherwise it
        ' makes the picture one pixel narrower.
        If chkMove.Checked Then AdjustControlPos(c, -1, 0)
        If Not chkMove.Checked Then AdjustControlSize(c, -1, 0)
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub lblUp_Click(sender As Object, e As EventArgs) Handles lblUp.Click
        Dim c As Control = SelectControl()
        ' Up either moves the picture one pixel up or makes it one pixel shorter.
        If chkMove.Checked Then AdjustControlPos(c, 0, -1)
        If Not chkMove.Checked Then AdjustControlSize(c, 0, -1)
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub lblRgt_Click(sender As Object, e As EventArgs) Handles lblRgt.Click
        Dim c As Control = SelectControl()
        ' Right either moves the picture one pixel right or makes it one pixel wider.
        If chkMove.Checked Then AdjustControlPos(c, 1, 0)
        If Not chkMove.Checked Then AdjustControlSize(c, 1, 0)
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub lblDn_Click(sender As Object, e As EventArgs) Handles lblDn.Click
        Dim c As Control = SelectControl()
        ' Down either moves the picture one pixel down or makes it one pixel taller.
        If chkMove.Checked Then AdjustControlPos(c, 0, 1)
        If Not chkMove.Checked Then AdjustControlSize(c, 0, 1)
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub lnkFrame_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' Flips topmost without saving it; the ONTOP setting is only read by the start timer.
        Me.TopMost = Not Me.TopMost
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub ShowSettingsControl()
        ' clean up
        If Not _frmSettings Is Nothing Then
            ' A window that reports itself closed is dropped, so a fresh one is built below.
            If _frmSettings._isClosed Then _frmSettings = Nothing
        End If

        ' open settings window
        If _frmSettings Is Nothing Then
            _frmSettings = New frmSettings()
            ' Each new settings window gets its own subscription, so its command tokens reach
            ' RefreshSettings.
            AddHandler _frmSettings.eRefreshSettings, AddressOf Me.RefreshSettings
            ' The settings window's nudge panel takes the place of this form's hidden one, so its
            ' arrows run lblLft_Click ... lblDn_Click with its Play/Profile and Move choices.
            lblControl = _frmSettings.lblControl
            chkMove = _frmSettings.chkMove
            lblLft = _frmSettings.lblLft
            lblUp = _frmSettings.lblUp
            lblRgt = _frmSettings.lblRgt
            lblDn = _frmSettings.lblDn
        End If

        ' Show(Me) makes this form the owner, and a window that is already visible is left as it
        ' is.
        If Not _frmSettings.Visible Then
            _frmSettings.Show(Me)
        End If

    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub TimerStart_Tick(sender As Object, e As EventArgs) Handles TimerStart.Tick
        ' Disabling the timer first makes the start timer run only once.
        TimerStart.Enabled = False

        ' Only the exact text "True" makes the window topmost.
        If getLocalSettings("ONTOP", "") = "True" Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If

        ' Loads everything else saved for the layout.
        RestoreScreenPos()
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub picBkgnd_Click(sender As Object, e As EventArgs)
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Function ExtractXMLValue(sField As String, sContents As String) As String

        Dim iPosF As Integer
        Dim iPosS, iPosE As Integer

        ' Locate the tag
        iPosF = sContents.IndexOf(sField)
        ' Finds the first occurrence of the field name anywhere in the text and returns what lies
        ' between the next ">" and the following "<". For example, "<HOLENUM>Hole 7</HOLENUM>"
        ' with HOLENUM gives "Hole 7", and any missing piece returns an empty string.
        If iPosF = -1 Then Return ""

        ' Locate the end of the starting tag
        iPosS = sContents.IndexOf(">", iPosF + 1)
        If iPosS = -1 Then Return ""
        ' Skips the ">" so the value starts at the character after it.
        iPosS = iPosS + 1

        ' Find the end of the tag
        iPosE = sContents.IndexOf("<", iPosS)
        If iPosE = -1 Then Return ""

        ' An empty element such as "<SHOTNAME></SHOTNAME>" gives an empty string, because the "<"
        ' sits right at the start position.
        Return sContents.Substring(iPosS, iPosE - iPosS)

    End Function

    ' *********************************************************************************
    ' *********************************************************************************
    Private Function ReadShotPath(sShotPath As String) As List(Of pelritoMaths.dPT3d)

        Dim ptsShot As New List(Of pelritoMaths.dPT3d)

        Dim sInputLines As List(Of String) = pelritoUtils.ReadAllLines(sShotPath)

        ' loop line by line the input file
        For Each sLine As String In sInputLines
            ' Each line is read as one point from its first three comma fields as numbers, and the
            ' points are kept in file order.
            Dim pt As New pelritoMaths.dPT3d(pelritoUtils.getCSVFieldN(0, sLine, ","),
                                pelritoUtils.getCSVFieldN(1, sLine, ","),
                                pelritoUtils.getCSVFieldN(2, sLine, ","))
            ptsShot.Add(pt)
        Next

        ' Set intial conditions to first line
        If ptsShot.Count > 0 Then
            ' The whole first line is kept so CalcShotStrength can read its field 4; an empty file
            ' leaves the earlier conditions untouched.
            _sPuttInitialConditions = sInputLines.First
        End If

        Return ptsShot

    End Function

    ' *********************************************************************************
    ' *********************************************************************************
    Private Function mtoft(dInM As Double) As Double
        ' Converts metres to feet at 3.28084 feet per metre.
        Return dInM * 3.28084
    End Function

    ' *********************************************************************************
    ' *********************************************************************************
    Private Function FormatedinFeet(dInM As Double, dMaxDistToIncludeInches As Double) As String
        ' Unit suffixes default to small-capital letters; setting SUBSCRIPT to "False" switches to
        ' plain FT and IN.
        Dim sFt As String = "ꜰᴛ"
        Dim sIn As String = "ɪɴ"
        If getLocalSettings("SUBSCRIPT", "") = "False" Then
            sFt = "FT"
            sIn = "IN"
        End If

        Dim dInFt As Double = mtoft(dInM)

        ' if too long then no re round
        If Math.Abs(dInFt) > dMaxDistToIncludeInches Then
            Return dInFt.ToString("0") & sFt
        End If

        ' round down and get inches
        If Math.Abs(dInFt) < 1.5 Then
            ' Under 1.5 feet the value is shown as whole inches; for example 0.3 metres is 0.98
            ' feet and shows as "12IN".
            Return (dInFt * 12).ToString("0") & sIn
        End If

        ' Otherwise the value is shown as whole feet plus the remaining inches; for example 0.5
        ' metres is 1.64 feet and shows as "1FT 8IN".
        Dim dFtFraction As Double = dInFt - Math.Floor(dInFt)
        Dim dIn As Double = dFtFraction * 12
        Return (Math.Floor(dInFt)).ToString("0") & sFt & " " & dIn.ToString("0") & sIn
    End Function

    ' *********************************************************************************
    ' Calculates how strong the shot was based on the stimp rating
    ' *********************************************************************************
    Private Function CalcShotStrength(dInFeet As Double, sInitialConditions As String) As Double
        ' The length in whole feet picks the row of Putt Strength.csv, so a 10-foot putt reads the
        ' line at zero-based index 10.
        Dim idx As Integer = Convert.ToInt32(dInFeet)

        Dim sStimpNum As String = getLocalSettings("STIMP", "")
        If sStimpNum = "" Then
            Return 0.0
        End If

        If sInitialConditions = "" Then Return 100.0


        ' load all the data and find requested line
        Dim sFile As String = pelritoUtils.getAppPath() & "\PuttFrameResources\Putt Strength.csv"

        If Not System.IO.File.Exists(sFile) Then Return 0.0

        Dim sLines() As String = IO.File.ReadAllLines(sFile)
        Dim sTableLine As String = sLines(idx)

        ' load data from line
        Dim iColumn As Integer = 14 - pelritoUtils.ToInt(sStimpNum)
        ' The column is 14 minus the STIMP setting, so STIMP 10 reads field 4 of that row.
        Dim dTableSpeed As Double = pelritoUtils.getCSVFieldN(iColumn, sTableLine, ",")

        ' Compare speed
        Dim dShotSpeed As Double = pelritoUtils.getCSVFieldN(4, sInitialConditions, ",")
        If dShotSpeed = 0.0 Then Return 100.0

        ' Field 4 of the first shot line is compared to the table speed. For example, 2.0 against
        ' 2.5 gives 80%. A missing STIMP or table gives 0, and missing conditions or a zero speed
        ' give 100.
        Dim dPercent As Double = (dShotSpeed / dTableSpeed) * 100
        Return dPercent

    End Function

    ' *********************************************************************************
    ' Retrieves the last value
    ' *********************************************************************************
    Private Function CalcHgtChange(ptsShotPath As List(Of pelritoMaths.dPT3d)) As Double

        ' Net change is the last point's Z minus the first point's, so a putt ending 0.02 lower
        ' than it started gives -0.02; the heights in between are ignored.
        If ptsShotPath.Count = 0 Then Return 0

        Return ptsShotPath.Last.Z - ptsShotPath.First.Z
    End Function

    ' *********************************************************************************
    ' Calculates the total verticle travel of the gold ball
    ' *********************************************************************************
    Private Function CalcHgtTravel(ptsShotPath As List(Of pelritoMaths.dPT3d)) As Double
        If ptsShotPath.Count = 0 Then Return 0

        ' A starting value of -999.9 marks that no point has been seen yet, so the first point
        ' only seeds the previous height. For example, heights 0, 0.1 and 0.05 give 0.1 plus 0.05,
        ' a travel of 0.15.
        Dim last As Double = -999.9
        Dim total As Double = 0
        For Each pt As pelritoMaths.dPT3d In ptsShotPath
            If last < -999.0 Then
                last = pt.Z
            Else
                total = total + Math.Abs(pt.Z - last)
                last = pt.Z
            End If
        Next

        Return total
    End Function

    ' *********************************************************************************
    ' *********************************************************************************
    Private Function GetCalculatedValue(sFunc As String, sContents As String, ptsShotPath As List(Of pelritoMaths.dPT3d), c As Label) As String

        ' Turns one calculated field name, which is the layout field without its "$" signs, into
        ' display text; label c is where the arrow is placed. A name not matched below is looked
        ' up directly as an element name in the monitored file, so "$ROUNDNAME$" shows the
        ' ROUNDNAME value.
        Dim sRetVal As String = ""

        If sFunc = "FORMATEDLENGTHOFPUTT" And Not ptsShotPath Is Nothing Then
            ' Put the length (default is in mm) in feet and tailor the display to suit length
            Dim dLength As Double
            ' The length passes through mtoft in FormatedinFeet, so it is handled as metres.
            dLength = pelritoMaths.CalcTotalLength(ptsShotPath, False)

            sRetVal = FormatedinFeet(dLength, 2)
            Return sRetVal
        End If

        If sFunc = "FORMATEDSTRENGTH" Then
            ' Put the length (default is in mm) in feet and tailor the display to suit length
            Dim dLength As Double
            dLength = pelritoMaths.CalcTotalLength(ptsShotPath, False)
            Dim dLengthInFt As Double = mtoft(dLength)

            ' The length is rounded to whole feet to become the table row; for example 3 metres is
            ' 9.84 feet and row 10, and the result is shown with one decimal and a % sign.
            Dim dPercent As Double = CalcShotStrength(Math.Round(dLengthInFt), _sPuttInitialConditions)

            sRetVal = dPercent.ToString("0.0") & "%"
            Return sRetVal
        End If

        If sFunc = "FORMATEDBREAK" Then
            Dim dVal As Double
            ' FOXMETRES is read as a number in metres, and the straight test compares that metre
            ' value against the break threshold; with the default 0.01, a break of 0.005 shows the
            ' straight text.
            dVal = pelritoUtils.ToDouble(ExtractXMLValue("FOXMETRES", sContents))

            sRetVal = FormatedinFeet(dVal, 2)

            ' if within a margin then just display straight
            If Math.Abs(dVal) < _dMinReportedBreak Then sRetVal = _sStraightBreakText

            Return sRetVal
        End If

        ' displays if the ball ended up below original position
        If sFunc = "FORMATEDHGTCHANGE" Then
            Dim dVal As Double
            dVal = CalcHgtChange(ptsShotPath)

            Dim sDelta As String = FormatedinFeet(Math.Abs(dVal), 2)

            Dim sUP As String = "ᴜᴘ"
            Dim sDOWN As String = "ᴅᴏᴡɴ"
            If getLocalSettings("SUBSCRIPT", "") = "False" Then
                sUP = "UP"
                sDOWN = "DOWN"
            End If

            ' A rise above the threshold shows the distance, a new line and UP, and a drop below
            ' minus the threshold shows DOWN. Anything in between shows the level label and hides
            ' the arrow. For example a change of 0.02 with threshold 0.01 gives "1IN" then UP.
            If dVal > _dMinReportedHgt Then
                sRetVal = sDelta & System.Environment.NewLine & sUP
                DisplayUpDownGraphic("UP", c)
            ElseIf dVal < -_dMinReportedHgt Then
                sRetVal = sDelta & System.Environment.NewLine & sDOWN
                DisplayUpDownGraphic("DOWN", c)
            Else
                sRetVal = _sMinReportedLabel
                picUpDown.Visible = False
            End If

            Return sRetVal
        End If

        ' displays the total distance travle but the hieght changes are abs()
        If sFunc = "FORMATEDHGTTRAVEL" Then
            Dim dHgtChange As Double
            dHgtChange = CalcHgtChange(ptsShotPath)
            Dim dVal As Double
            ' Travel is the sum of all height moves, while the arrow direction follows the net
            ' change.
            dVal = CalcHgtTravel(ptsShotPath)

            Dim sDelta As String = FormatedinFeet(Math.Abs(dVal), 2)

            Dim sUP As String = "ᴜᴘ"
            Dim sDOWN As String = "ᴅᴏᴡɴ"
            If getLocalSettings("SUBSCRIPT", "") = "False" Then
                sUP = "UP"
                sDOWN = "DOWN"
            End If


            ' Travel below the threshold shows the level label; otherwise the distance is shown
            ' and the arrow follows the sign of the net change. When travel reaches the threshold
            ' but the start and end heights are equal, no branch runs and the label gets an empty
            ' string.
            If dVal < _dMinReportedHgt Then
                sRetVal = _sMinReportedLabel
                picUpDown.Visible = False
            ElseIf dHgtChange > 0 Then
                sRetVal = sDelta
                DisplayUpDownGraphic("UP", c)
            ElseIf dHgtChange < 0 Then
                sRetVal = sDelta
                DisplayUpDownGraphic("DOWN", c)
            End If

            Return sRetVal
        End If

        If sFunc = "FORMATEDHOLENUM" Then
            Dim sHoleNum As String = ExtractXMLValue("HOLENUM", sContents)
            ' The hole element is split on spaces and its second word is kept, so "Hole 7" gives
            ' "7".
            sRetVal = pelritoUtils.getCSVField(1, sHoleNum, " ")
            Return sRetVal
        End If

        If sFunc = "FORMATEDHOLEDESC" Then
            Dim sHoleNum As String = ExtractXMLValue("HOLENUM", sContents)
            Dim iHole As Integer
            iHole = pelritoUtils.getCSVFieldI(1, sHoleNum, " ")
            ' Only exactly 1, 2 and 3 get ST, ND and RD; every other number, including 21, gets
            ' TH.
            If iHole = 1 Then
                sRetVal = "ST HOLE"
            ElseIf iHole = 2 Then
                sRetVal = "ND HOLE"
            ElseIf iHole = 3 Then
                sRetVal = "RD HOLE"
            Else
                sRetVal = "TH HOLE"
            End If
            Return sRetVal
        End If

        sRetVal = ExtractXMLValue(sFunc, sContents)
        Return sRetVal

    End Function

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub DisplayUpDownGraphic(sImageName As String, c As Control)
        ' Loads UP.PNG or DOWN.PNG from PuttFrameResources through a memory stream, so the bitmap
        ' does not keep the file open.
        Dim sFile As String = pelritoUtils.getAppPath() & "\PuttFrameResources\" & sImageName & ".PNG"
        If System.IO.File.Exists(sFile) Then
            picUpDown.Visible = True
            ' While arrows are suppressed the box is still made visible but gets no new image.
            If Not _bSupressArrow Then
                picUpDown.Image = New Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(sFile)))
            End If
        End If
        ' The arrow is always placed just right of the label and 10 pixels below its top, even
        ' when the image file is missing.
        picUpDown.Left = c.Left + c.Width
        picUpDown.Top = c.Top + 10
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Function GetNumberedControl(i As Integer) As Control
        ' Maps indices 0 to 7 to the label pairs, with even indices to lblH and odd ones to lblV;
        ' any other index falls back to lblH1.
        If i = 0 Then Return lblH1
        If i = 1 Then Return lblV1
        If i = 2 Then Return lblH2
        If i = 3 Then Return lblV2
        If i = 4 Then Return lblH3
        If i = 5 Then Return lblV3
        If i = 6 Then Return lblH4
        If i = 7 Then Return lblV4
        Return lblH1
    End Function

    ' *********************************************************************************
    ' refresh the display when the monitored file changes
    ' *********************************************************************************
    Private Sub TimerRefresh_Tick(sender As Object, e As EventArgs) Handles TimerRefresh.Tick

        ' File root read exists?
        If Not System.IO.File.Exists(_sMonitorfile) Then Exit Sub

        ' Any exception in the steps below is swallowed and leaves the last contents unchanged, so
        ' the next tick tries the same text again.
        Try
            ' unchanged or still being written
            Dim sContents As String
            sContents = pelritoUtils.ReadCompleteFile(_sMonitorfile)
            If sContents = _sLastContents Then Exit Sub

            ' ensure there is a definition
            If _sLayoutDef = "" Then Exit Sub

            ' Each comma-separated field of the layout definition fills one label in
            ' GetNumberedControl order; fields past the eighth are ignored, and labels without a
            ' field are blanked.
            Dim sDef() As String = _sLayoutDef.Split(",")

            ' find the file containing the putt data
            Dim sRound As String = ExtractXMLValue("ROUNDNAME", sContents)
            Dim sHole As String = ExtractXMLValue("HOLENUM", sContents)
            Dim sShot As String = ExtractXMLValue("SHOTNAME", sContents)

            Const sPUTTS As String = "Putts"
            ' The shot file sits under Putts\round\hole\shot.csv beside the monitored file; for
            ' example ROUNDNAME R1, HOLENUM Hole 3 and SHOTNAME S2 give Putts\R1\Hole 3\S2.csv.
            Dim sShotPathFile As String = IO.Path.GetDirectoryName(_sMonitorfile) & "\" & sPUTTS & "\" & sRound & "\" & sHole & "\" & sShot & ".csv"

            ' Read the ball hitting movement pattern
            Dim ptsPuttPath As List(Of pelritoMaths.dPT3d) = ReadShotPath(sShotPathFile)

            _sPuttInitialConditions = "" ' so a % cal with blank the condition will error and not display
            ' When the shot file exists its path is read again, which fills the initial conditions
            ' from its first line once more.
            If System.IO.File.Exists(sShotPathFile) Then
                ptsPuttPath = ReadShotPath(sShotPathFile)
            End If

            ' update display
            For i As Integer = 0 To 7
                Dim sField As String = ""
                Dim lbl As Label = CType(GetNumberedControl(i), Label)

                ' Get the exisiting label definition
                If i < sDef.Length Then
                    sField = sDef(i)
                End If

                ' Process  field def checking for expand/calculations
                lbl.Height = 55
                If sField.StartsWith("$") Then
                    ' Removing every "$" turns "$FORMATEDBREAK$" into the function name
                    ' FORMATEDBREAK.
                    lbl.Text = GetCalculatedValue(sField.Replace("$", ""), sContents, ptsPuttPath, lbl)
                    If sField = "$FORMATEDHGTCHANGE$" Then
                        lbl.Height = 60
                        ' The two height fields get a height of 60 and centred text, which
                        ' overrides the alignment set from the font style until the next restore.
                        lbl.TextAlign = ContentAlignment.MiddleCenter
                    End If
                    If sField = "$FORMATEDHGTTRAVEL$" Then
                        lbl.TextAlign = ContentAlignment.MiddleCenter
                        lbl.Height = 60
                    End If
                Else
                    ' A literal "\n" in the definition, written as two characters, becomes a line
                    ' break and doubles the height to 110.
                    If sField.Contains("\n") Then
                        lbl.Text = sField.Replace("\n", System.Environment.NewLine)
                        lbl.Height = lbl.Height * 2
                    Else
                        lbl.Text = sField
                    End If
                End If
            Next

            ' This is stored only after every label is updated, so a failure part way through does
            ' not mark the text as shown.
            _sLastContents = sContents

        Catch ex As Exception
        End Try

    End Sub
    Private Sub lblH1_Click(sender As Object, e As EventArgs) Handles lblH1.Click
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub lblH1_DoubleClick(sender As Object, e As EventArgs) Handles lblH1.DoubleClick
        ' Double-clicking lblH1 opens the settings window, reusing it while it is still open.
        ShowSettingsControl()
    End Sub

    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub lblV1_Click(sender As Object, e As EventArgs) Handles lblV1.Click

    End Sub
    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub picUpDown_Click(sender As Object, e As EventArgs) Handles picUpDown.Click
    End Sub
    ' *********************************************************************************
    ' *********************************************************************************
    Private Sub picUpDown_DoubleClick(sender As Object, e As EventArgs) Handles picUpDown.DoubleClick
        ' Toggles suppression. With no image, it clears suppression and the last contents so the
        ' next tick loads the arrow again; with an image, it removes the image and turns
        ' suppression on.
        If picUpDown.Image Is Nothing Then
            _sLastContents = ""
            _bSupressArrow = False
        Else
            picUpDown.Image = Nothing
            _bSupressArrow = True
        End If
        ' The choice is saved as "1" or "0" under SupressUpDownArrow.
        setLocalSettings("SupressUpDownArrow", IIf(_bSupressArrow, "1", "0"))
    End Sub
    Private Sub lblV4_Click(sender As Object, e As EventArgs) Handles lblV4.Click

    End Sub
End Class
