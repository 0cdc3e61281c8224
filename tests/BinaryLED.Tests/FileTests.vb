''' <summary>
''' CFS and the settings file calls of frmMain, on temporary files.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub WriteFileEncryptsWithTheKeyFileAndReadFileGivesTheLinesBack()
        UseDataFile()
        ' The data file must not hold the lines as plain text, yet ReadFile with True gives them
        ' back.
        File.WriteAllText(SysConfig.g_strKeyFile, "k3y")

        CFS.WriteFile(SysConfig.g_strDataFile, {"a=1", "b=2"}, True)

        Assert.DoesNotContain("a=1", File.ReadAllText(SysConfig.g_strDataFile))
        Assert.Equal({"a=1", "b=2"}, CFS.ReadFile(SysConfig.g_strDataFile, True))
    End Sub

    <Fact>
    Public Sub PlainWriteFileJoinsWithCrLfAndWriteFileLineAppends()
        UseDataFile()

        CFS.WriteFile(SysConfig.g_strDataFile, {"x", "y"}, False)
        CFS.WriteFileLine(SysConfig.g_strDataFile, "z")

        ' Plain WriteFile puts CrLf between lines but none after the last, and WriteFileLine adds
        ' z on that same line, followed by the platform newline.
        Assert.Equal("x" & ControlChars.CrLf & "yz" & Environment.NewLine, File.ReadAllText(SysConfig.g_strDataFile))
    End Sub

    <Fact>
    Public Sub ReadFileCreatesAMissingFileAndKeyFileAndReadsThemEmpty()
        UseDataFile()
        File.Delete(SysConfig.g_strDataFile)

        ' ReadFile on a missing file creates it and the key file, then returns one empty string.
        Assert.Equal({""}, CFS.ReadFile(SysConfig.g_strDataFile, True))
        Assert.True(File.Exists(SysConfig.g_strDataFile) And File.Exists(SysConfig.g_strKeyFile))
    End Sub

    <Fact>
    Public Sub EngineDataReadsAndReplacesTheFirstMatchInTheSection()
        UseDataFile()
        CFS.WriteFile(SysConfig.g_strDataFile, {"[Other]", "iColor=9", "[Engine.Data]", "iColor=3", "iColor=4", "", "iXPos=7"}, True)
        Dim f As New frmMain()

        ' Only the first iColor after the section header counts, not the one under [Other] nor the
        ' later 4, and iXPos after the blank line is not found.
        Assert.Equal("3", f.GetEngineData("[Engine.Data]", "iColor"))
        Assert.Null(f.GetEngineData("[Engine.Data]", "iXPos"))
        Assert.Null(f.GetEngineData("[Engine.Data]", "iYPos"))

        ' PutEngineData changes only that first match and leaves every other line in place, the
        ' blank one too.
        Assert.True(f.PutEngineData("[Engine.Data]", "iColor", "1"))
        Assert.Equal({"[Other]", "iColor=9", "[Engine.Data]", "iColor=1", "iColor=4", "", "iXPos=7"}, CFS.ReadFile(SysConfig.g_strDataFile, True))
        f.Dispose()
    End Sub

End Class
