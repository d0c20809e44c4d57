<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' *********************************************************************************
' Runs the real overlay as the program joins it: a shown Form1 with its own timers, reading a
' settings file, a monitored file and shot path files that each test writes for itself.
' *********************************************************************************
Friend Class Overlay
    Implements IDisposable

    Public Shared ReadOnly SettingsFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PuttFrameResources", "PuttFrameSettings.txt")
    ' Form1_Load saves the process's own arguments as LayoutMode, so the layout is keyed by them.
    Public Shared ReadOnly Mode As String = Interaction.Command()
    Public ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Public ReadOnly Form As Form1
    Private _iShot As Integer = 0

    ' Settings given first win over the defaults written after them.
    Public Sub New(sLayout As String, ParamArray sSettings() As String)
        IO.Directory.CreateDirectory(Dir)
        Dim sLines As New List(Of String)(sSettings)
        sLines.AddRange({"Layout" & Mode & "=" & sLayout, "STIMP=10", "SinglePuttXML=" & Dir & "/SinglePutt.xml"})
        IO.File.WriteAllLines(SettingsFile, sLines)
        Form = New Form1()
        Form.Show()
        Pump(800)
    End Sub

    ' A new shot as the simulator writes it: the path file (when given), then the monitored file.
    Public Sub Putt(sHole As String, sFox As String, ParamArray sPath() As String)
        _iShot += 1
        Dim sShotDir As String = Dir & "/Putts/Practice/" & sHole
        IO.Directory.CreateDirectory(sShotDir)
        If sPath.Length > 0 Then IO.File.WriteAllLines(sShotDir & "/Shot" & _iShot & ".csv", sPath)
        IO.File.WriteAllText(Dir & "/SinglePutt.xml", "<PUTT><ROUNDNAME>Practice</ROUNDNAME><HOLENUM>" & sHole &
            "</HOLENUM><SHOTNAME>Shot" & _iShot & "</SHOTNAME><FOXMETRES>" & sFox & "</FOXMETRES></PUTT>")
        Pump(300)
    End Sub

    Public Shared Sub Pump(iMs As Integer)
        Dim tEnd As DateTime = DateTime.Now.AddMilliseconds(iMs)
        While DateTime.Now < tEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' The value stored once under sName.
    Public Shared Function Saved(sName As String) As String
        Return IO.File.ReadAllLines(SettingsFile).Single(Function(s As String) s.StartsWith(sName & "=")).Substring(sName.Length + 1)
    End Function

    ' Raises Click or DoubleClick on a control as the mouse does.
    Public Shared Sub Raise(c As Control, sEvent As String)
        GetType(Control).GetMethod("On" & sEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Pump(200)
    End Sub

    ' The settings window, opened as a user does by double-clicking the first heading.
    Public Function Settings() As frmSettings
        Raise(Form.lblH1, "DoubleClick")
        Return Form.OwnedForms.OfType(Of frmSettings).Single(Function(f As frmSettings) f.Visible)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Form.Dispose()
        IO.Directory.Delete(Dir, True)
    End Sub
End Class
