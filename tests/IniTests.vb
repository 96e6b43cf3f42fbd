''' <summary>
''' Checks the ini reader and writer against one sample file. Reads must match names in any case,
''' trim the value, return the first of two duplicate keys and split only at the first equals sign.
''' A missing key, section or file must give back the default. Writes must replace a key in place,
''' add one inside its section or add a new section at the end. Every other line and each file's own
''' line ends must stay as they were.
''' </summary>
Public Class IniTests
    Private Shared Function Sample() As String
        Dim file = Path.GetTempFileName()
        ' The sample holds a comment line, a spaced value, an empty value, a repeated key, a blank
        ' line and a value containing an equals sign.
        IO.File.WriteAllText(file, "; settings" & vbCrLf & "[Engine.PlayerPawn]" & vbCrLf & "DefaultFOV = 90.000000 " & vbCrLf & "Empty=" & vbCrLf &
                             "Paths=a" & vbCrLf & "Paths=b" & vbCrLf & vbCrLf & "[Core.System]" & vbCrLf & "Key=x=y" & vbCrLf)
        Return file
    End Function

    <Fact> Public Sub ReadMatchesAnyCaseAndFallsBackToTheDefault()
        Dim file = Sample()
        Assert.Equal("90.000000", ReadIniAny(file, "engine.playerpawn", "DEFAULTFOV", "d"))
        Assert.Equal("", ReadIniAny(file, "Engine.PlayerPawn", "Empty", "d"))
        Assert.Equal("a", ReadIniAny(file, "Engine.PlayerPawn", "Paths", "d"))
        Assert.Equal("x=y", ReadIniAny(file, "Core.System", "Key", "d"))
        Assert.Equal("d", ReadIniAny(file, "Core.System", "DefaultFOV", "d"))
        Assert.Equal("d", ReadIniAny(file, "Missing", "Key", "d"))
        Assert.Equal("d", ReadIniAny(file & ".missing", "Core.System", "Key", "d"))
    End Sub

    <Fact> Public Sub WriteReplacesOrAddsAndLeavesTheRestAsItWas()
        Dim file = Sample()
        writeIniAny(file, "ENGINE.PLAYERPAWN", "defaultfov", "120")
        writeIniAny(file, "Engine.PlayerPawn", "Paths", "c")
        writeIniAny(file, "Engine.PlayerPawn", "NewKey", "1")
        writeIniAny(file, "New.Section", "Other", "2")
        ' NewKey goes after Paths=b and before the blank line, because the section ends on the
        ' line after its last non-blank entry.
        Assert.Equal("; settings" & vbCrLf & "[Engine.PlayerPawn]" & vbCrLf & "defaultfov=120" & vbCrLf & "Empty=" & vbCrLf & "Paths=c" & vbCrLf &
                     "Paths=b" & vbCrLf & "NewKey=1" & vbCrLf & vbCrLf & "[Core.System]" & vbCrLf & "Key=x=y" & vbCrLf &
                     "[New.Section]" & vbCrLf & "Other=2" & vbCrLf, IO.File.ReadAllText(file))
    End Sub

    <Fact> Public Sub WriteCreatesAMissingFileAndKeepsUnixLineEnds()
        Dim file = Path.GetTempFileName()
        IO.File.Delete(file)
        writeIniAny(file, "Info", "Name", "Pack")
        Assert.Equal("[Info]" & vbCrLf & "Name=Pack" & vbCrLf, IO.File.ReadAllText(file))
        ' With no line end after the last line, a blank last line is added first, so the new key
        ' also ends with a line feed.
        IO.File.WriteAllText(file, "[A]" & vbLf & "k=1")
        writeIniAny(file, "A", "j", "2")
        Assert.Equal("[A]" & vbLf & "k=1" & vbLf & "j=2" & vbLf, IO.File.ReadAllText(file))
    End Sub
End Class
