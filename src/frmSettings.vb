''' <summary>
''' Edits and saves putting-display settings stored as key/value entries in a text file under the
''' application folder, and tells listeners about each change through eRefreshSettings. Load fills
''' the layout combo and text boxes from the file. The combo and checkbox handlers write their own
''' keys at once, while the text boxes are written only when Save is clicked. Each change raises the
''' event with "ALL" or a feature token ending in "-ON" or "-OFF", so a listener can refresh
''' everything or just one feature.
''' </summary>
Public Class frmSettings
    Inherits Form

    ''' <summary>
    ''' The argument is "ALL" or one of the tokens raised below, such as "ONTOP-ON" or
    ''' "HOLEPIC-OFF".
    ''' </summary>
    Public Event eRefreshSettings(ByVal sSpecificSetting As String)
    Public _isClosed As Boolean = False

    Private Function getLocalSettings(ByVal s As String) As String
        ' Both helpers build the same file path on every call, so reads and writes always use one
        ' file beside the executable.
        Dim sFile As String = pelritoUtils.getAppPath & "\PuttFrameResources\PuttFrameSettings.txt"
        Return pelritoUtils.GetSetting(s, sFile, -1)
    End Function
    Private Sub setLocalSettings(ByVal s As String, ByVal v As String)
        Dim sFile As String = pelritoUtils.getAppPath & "\PuttFrameResources\PuttFrameSettings.txt"
        pelritoUtils.SetSetting(s, v, sFile)
    End Sub

    ''' <summary>
    ''' Each comma-separated piece becomes one item, kept untrimmed. An empty options string still
    ''' adds one empty item.
    ''' </summary>
    Private Sub LoadCombos(ByVal cbo As ComboBox, ByVal sOptions As String)
        Dim sSplit As String() = sOptions.Split(","c)
        cbo.Items.Clear()

        For Each sVal As String In sSplit
            cbo.Items.Add(sVal)
        Next
    End Sub

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sOptions As String = getLocalSettings("LayoutOptions")

        ' Disabling the combo makes cboLine1_SelectedIndexChanged return early, so clearing and
        ' refilling the list cannot write LayoutMode or raise events.
        cboLine1.Enabled = False
        LoadCombos(cboLine1, sOptions)
        cboLine1.Enabled = True


        ' Cleared on load and set on FormClosing, so this flag tracks whether the window is open.
        _isClosed = False
        txtStimp.Text = getLocalSettings("STIMP")
        txtMinReportHgt.Text = getLocalSettings("PuttMinReportedHgtChange")
        txtLevelText.Text = getLocalSettings("PuttLevelLabel")
        txtMinReportBrk.Text = getLocalSettings("PuttMinReportedBreak")
        txtStraightText.Text = getLocalSettings("PuttStraightLabel")

        ' Only the exact value "1" checks the box. Setting Checked here runs
        ' chkSuppressArrow_CheckedChanged when the state changes, which raises the event and
        ' writes the value back.
        If getLocalSettings("SupressUpDownArrow") = "1" Then
            chkSuppressArrow.Checked = True
        Else
            chkSuppressArrow.Checked = False
        End If
    End Sub

    Private Sub frmSettings_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        _isClosed = True
    End Sub

    Private Sub cboLine1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLine1.SelectedIndexChanged
        Dim sThis As String
        If cboLine1.Enabled = False Then Exit Sub

        ' Only field 0 of the selected text, with "-" as the delimiter, is stored, so text like "A
        ' - B" is saved as "A".
        sThis = pelritoUtils.getCSVField(0, cboLine1.Text, "-").Trim
        setLocalSettings("LayoutMode", sThis)

        RaiseEvent eRefreshSettings("ALL")
    End Sub

    Private Sub chkOnTop_CheckedChanged(sender As Object, e As EventArgs) Handles chkOnTop.CheckedChanged
        If Me.chkOnTop.Checked = True Then
            RaiseEvent eRefreshSettings("ONTOP-ON")
            setLocalSettings("ONTOP", "True")
        Else
            RaiseEvent eRefreshSettings("ONTOP-OFF")
            setLocalSettings("ONTOP", "False")
        End If
    End Sub
    ''' <summary>
    ''' This handler and chkDisplayHoles only raise events and write nothing to the settings file.
    ''' </summary>
    Private Sub chkScreenHoles_CheckedChanged(sender As Object, e As EventArgs) Handles chkScreenHoles.CheckedChanged
        If Me.chkScreenHoles.Checked = True Then
            RaiseEvent eRefreshSettings("HOLES-ON")
        Else
            RaiseEvent eRefreshSettings("HOLES-OFF")
        End If
    End Sub
    Private Sub chkDisplayHoles_CheckedChanged(sender As Object, e As EventArgs) Handles chkDisplayHoles.CheckedChanged
        If Me.chkDisplayHoles.Checked = True Then
            RaiseEvent eRefreshSettings("HOLEPIC-ON")
        Else
            RaiseEvent eRefreshSettings("HOLEPIC-OFF")
        End If
    End Sub

    Private Sub lblControl_Click(sender As Object, e As EventArgs) Handles lblControl.Click

        ' Toggles between the two captions. Any other caption is left unchanged.
        If lblControl.Text = "Play" Then
            lblControl.Text = "Profile"

        ElseIf lblControl.Text = "Profile" Then
            lblControl.Text = "Play"

        End If
    End Sub

    Private Sub SaveSettings()
        ' The text box values are written as typed, with no validation.
        setLocalSettings("STIMP", txtStimp.Text)
        setLocalSettings("PuttMinReportedHgtChange", txtMinReportHgt.Text)
        setLocalSettings("PuttLevelLabel", txtLevelText.Text)
        setLocalSettings("PuttMinReportedBreak", txtMinReportBrk.Text)
        setLocalSettings("PuttStraightLabel", txtStraightText.Text)

        RaiseEvent eRefreshSettings("ALL")
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveSettings()
    End Sub

    Private Sub chkSuppressArrow_CheckedChanged(sender As Object, e As EventArgs) Handles chkSuppressArrow.CheckedChanged
        If chkSuppressArrow.Checked = True Then
            RaiseEvent eRefreshSettings("ARROWSUPRESS-ON")
            setLocalSettings("SupressUpDownArrow", "1")
        Else
            RaiseEvent eRefreshSettings("ARROWSUPRESS-OFF")
            setLocalSettings("SupressUpDownArrow", "0")
        End If
    End Sub
End Class
