''' <summary>
''' Tests five module-level helpers, one each, by comparing their results with fixed expected
''' values. The folder and file tests make temporary items and undo every change in Finally, so
''' later tests see the original environment.
''' </summary>
Public Class FunctionsTests

    <Fact>
    Public Sub GetSpecialFolderReturnsTheDesktopFolderWithABackslash()
        Dim home = Environment.GetEnvironmentVariable("HOME")
        Dim folder = IO.Directory.CreateTempSubdirectory().FullName
        Dim desktop = IO.Directory.CreateDirectory(IO.Path.Combine(folder, "Desktop")).FullName
        Try
            ' HOME points at the temporary folder so the expected Desktop path is known; it is
            ' restored because environment variables are shared by the whole process.
            Environment.SetEnvironmentVariable("HOME", folder)
            Assert.Equal(desktop & "\", GetSpecialFolder())
        Finally
            Environment.SetEnvironmentVariable("HOME", home)
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub FilterStringKeepsAllowedCharactersOrReturnsTheTextOnError()
        Assert.Equal("ab", FilterString("a-b!", "ab"))
        Assert.Equal("ab", FilterString("a" & ChrW(&HAD) & "b", "ab"))
        ' A Nothing character set makes the function fail inside, so the text comes back
        ' unchanged.
        Assert.Equal("a-b!", FilterString("a-b!", Nothing))
    End Sub

    <Fact>
    Public Sub FileExistsIsTrueOnlyForAnExistingFolder()
        Dim file = IO.Path.GetTempFileName()
        Try
            Assert.True(FileExists(IO.Path.GetTempPath()))
            Assert.False(FileExists(""))
            ' An existing plain file still gives False.
            Assert.False(FileExists(file))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub GetStatusDownloadNamesListedCodesAndUnknownOnes()
        Assert.Equal("COULDNT RESOLVE HOST", getStatusDownload(6))
        Assert.Equal("UNKNOWN STATUS", getStatusDownload(8))
    End Sub

    <Fact>
    Public Sub TimeToStringFormatsSecondsAsHoursMinutesSeconds()
        Assert.Equal("01:02:05", timeToString(3725))
        ' 90061 is 25 × 3600 + 61, so hours go past 24 instead of wrapping.
        Assert.Equal("25:01:01", timeToString(90061))
        ' Negative seconds give all zeros.
        Assert.Equal("00:00:00", timeToString(-1))
    End Sub

End Class
