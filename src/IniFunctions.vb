Imports System.IO
Imports System.Text
'The ini helpers that every form calls, in the manner of the Windows private-profile functions:
'section and key names match whatever their case, values come back as text, and a write
'leaves every other line of the file as it was.
Module IniFunctions
    'Latin-1 maps every byte to one character, so a file is written back byte for byte.
    Private ReadOnly IniEncoding As Encoding = Encoding.GetEncoding(28591)

    Public Function ReadIni(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Return ReadIniAny(MainWindow.HP2GUIPath, section, key, defaultValue)
    End Function

    Public Sub writeIni(ByVal section As String, ByVal key As String, ByVal value As String)
        writeIniAny(MainWindow.HP2GUIPath, section, key, value)
    End Sub

    Public Function ReadIniAny(ByVal file As String, ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        If Not IO.File.Exists(file) Then Return defaultValue
        Dim lines As List(Of String) = ReadLines(file)
        Dim index As Integer = FindKey(lines, section, key, Nothing)
        If index < 0 Then Return defaultValue
        Dim line As String = lines(index).TrimEnd(ControlChars.Cr)
        Return line.Substring(line.IndexOf("="c) + 1).Trim()
    End Function

    Public Sub writeIniAny(ByVal file As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(file) Then lines = ReadLines(file)
        'A new file gets Windows line ends, an existing one keeps its own.
        Dim lineEnd As String = If(lines.Count > 1 AndAlso Not lines(0).EndsWith(ControlChars.Cr), "", ControlChars.Cr)
        If lines.Count = 0 OrElse lines(lines.Count - 1) <> "" Then
            If lines.Count > 0 Then lines(lines.Count - 1) &= lineEnd
            lines.Add("")
        End If
        Dim sectionEnd As Integer
        Dim index As Integer = FindKey(lines, section, key, sectionEnd)
        Dim entry As String = key & "=" & value & lineEnd
        If index >= 0 Then
            lines(index) = entry
        ElseIf sectionEnd >= 0 Then
            lines.Insert(sectionEnd, entry)
        Else
            lines.InsertRange(lines.Count - 1, {"[" & section & "]" & lineEnd, entry})
        End If
        IO.File.WriteAllText(file, String.Join(ControlChars.Lf, lines), IniEncoding)
    End Sub

    Private Function ReadLines(ByVal file As String) As List(Of String)
        Return New List(Of String)(IO.File.ReadAllText(file, IniEncoding).Split(ControlChars.Lf))
    End Function

    'Returns the line of the key in the section, or -1; sectionEnd is the line after the section's
    'last entry, or -1 when the file has no such section.
    Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        sectionEnd = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") AndAlso line.Contains("]") Then
                inSection = String.Equals(line.Substring(1, line.IndexOf("]"c) - 1).Trim(), section, StringComparison.OrdinalIgnoreCase)
                If inSection Then sectionEnd = i + 1
            ElseIf inSection AndAlso line <> "" Then
                sectionEnd = i + 1
                Dim equals As Integer = line.IndexOf("="c)
                If equals > 0 AndAlso String.Equals(line.Substring(0, equals).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

    'Loads a picture without keeping its file open, so the save slot can be deleted or copied over.
    Public Function SafeImageFromFile(ByVal path As String) As Image
        Using stream As New MemoryStream(IO.File.ReadAllBytes(path))
            Return New Bitmap(Image.FromStream(stream))
        End Using
    End Function
End Module
