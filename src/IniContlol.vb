Imports System.IO

''' <summary>
''' Reads and writes the program's ini file: [section] lines, then key=value lines.
''' </summary>
Public Module IniContlol

    ''' <summary>
    ''' TALTARIA.ini in a TALTARIA folder under the user's application-data folder, which is made
    ''' if missing.
    ''' </summary>
    Public Function GetIniPath() As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TALTARIA")
        Directory.CreateDirectory(folder)
        Return Path.Combine(folder, "TALTARIA.ini")
    End Function

    Public Function GetIniData(iniPath As String, section As String, key As String, defaultValue As String) As String
        Dim lines As List(Of String) = readLines(iniPath)
        Dim index As Integer = findKey(lines, section, key)
        If index < 0 Then Return defaultValue
        Return lines(index).Substring(lines(index).IndexOf("="c) + 1).Trim()
    End Function

    Public Sub SetIniData(iniPath As String, section As String, key As String, value As String)
        Dim lines As List(Of String) = readLines(iniPath)
        Dim index As Integer = findKey(lines, section, key)
        If index >= 0 Then
            lines(index) = $"{key}={value}"
        Else
            Dim sectionIndex As Integer = lines.FindIndex(Function(l) isSection(l, section))
            If sectionIndex < 0 Then
                lines.Add($"[{section}]")
                lines.Add($"{key}={value}")
            Else
                lines.Insert(sectionEnd(lines, sectionIndex), $"{key}={value}")
            End If
        End If
        File.WriteAllLines(iniPath, lines, enc)
    End Sub

    Private Function readLines(iniPath As String) As List(Of String)
        If Not File.Exists(iniPath) Then Return New List(Of String)
        Return File.ReadAllLines(iniPath, enc).ToList()
    End Function

    Private Function isSection(line As String, section As String) As Boolean
        Return String.Equals(line.Trim(), $"[{section}]", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' The index after the last line of the section that starts at sectionIndex.
    ''' </summary>
    Private Function sectionEnd(lines As List(Of String), sectionIndex As Integer) As Integer
        Dim i As Integer = sectionIndex + 1
        Do While i < lines.Count AndAlso Not lines(i).Trim().StartsWith("[")
            i += 1
        Loop
        Return i
    End Function

    ''' <summary>
    ''' The index of the key's line in the section, or -1. Names compare without case, as
    ''' Windows' profile API does.
    ''' </summary>
    Private Function findKey(lines As List(Of String), section As String, key As String) As Integer
        Dim sectionIndex As Integer = lines.FindIndex(Function(l) isSection(l, section))
        If sectionIndex < 0 Then Return -1
        For i As Integer = sectionIndex + 1 To sectionEnd(lines, sectionIndex) - 1
            Dim eq As Integer = lines(i).IndexOf("="c)
            If eq > 0 AndAlso String.Equals(lines(i).Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function
End Module
