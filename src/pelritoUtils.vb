' *********************************************************************************
' File, settings and text helpers shared by the overlay and its settings window.
' *********************************************************************************
Public Module pelritoUtils

    ' *********************************************************************************
    ' The running program's folder, with no trailing separator.
    ' *********************************************************************************
    Public Function getAppPath() As String
        Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
    End Function

    ' *********************************************************************************
    ' Settings are stored one a line as Name=Value. The value is everything after the first
    ' "=", kept as literal text. iScope -1 searches the whole file.
    ' *********************************************************************************
    Public Function GetSetting(sName As String, sFile As String, iScope As Integer) As String
        For Each sLine As String In ReadAllLines(sFile)
            If sLine.StartsWith(sName & "=") Then Return sLine.Substring(sName.Length + 1)
        Next
        Return ""
    End Function

    ' *********************************************************************************
    ' Stores the value, replacing an earlier one and keeping the other settings.
    ' *********************************************************************************
    Public Sub SetSetting(sName As String, sValue As String, sFile As String)
        Dim sLines As List(Of String) = ReadAllLines(sFile)
        sLines.RemoveAll(Function(sLine As String) sLine.StartsWith(sName & "="))
        sLines.Add(sName & "=" & sValue)
        IO.File.WriteAllLines(sFile, sLines)
    End Sub

    ' *********************************************************************************
    ' The 0-based i-th field of s split on sSep, "" past the end.
    ' *********************************************************************************
    Public Function getCSVField(i As Integer, s As String, sSep As String) As String
        Dim sFields() As String = s.Split(New String() {sSep}, StringSplitOptions.None)
        If i < sFields.Length Then Return sFields(i)
        Return ""
    End Function

    Public Function getCSVFieldI(i As Integer, s As String, sSep As String) As Integer
        Return ToInt(getCSVField(i, s, sSep))
    End Function

    Public Function getCSVFieldN(i As Integer, s As String, sSep As String) As Double
        Return ToDouble(getCSVField(i, s, sSep))
    End Function

    ' *********************************************************************************
    ' Numbers are read the same on every culture; empty or not a number gives 0.
    ' *********************************************************************************
    Public Function ToDouble(s As String) As Double
        Dim d As Double = 0
        Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d)
        Return d
    End Function

    Public Function ToInt(s As String) As Integer
        Return CInt(ToDouble(s))
    End Function

    Public Function isOdd(i As Integer) As Boolean
        Return i Mod 2 <> 0
    End Function

    ' *********************************************************************************
    ' The whole text of a file that another program may still be writing.
    ' *********************************************************************************
    Public Function ReadCompleteFile(sFile As String) As String
        Using fs As New IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite Or IO.FileShare.Delete)
            Using sr As New IO.StreamReader(fs)
                Return sr.ReadToEnd()
            End Using
        End Using
    End Function

    ' *********************************************************************************
    ' The file's lines, or an empty list when the file is missing.
    ' *********************************************************************************
    Public Function ReadAllLines(sFile As String) As List(Of String)
        If Not IO.File.Exists(sFile) Then Return New List(Of String)
        Return New List(Of String)(IO.File.ReadAllLines(sFile))
    End Function
End Module
