''' <summary>
''' The rules that deleting and the settings rest on.
''' </summary>
Public Class AppSettingsTests
    <Fact>
    Public Sub WipeFileWritesWholeBlocksOfWAndLeavesAnEmptyFileEmpty()
        Dim folder = NewFolder()
        ' A 1000-byte file and an empty one test both ends of the block rounding.
        Dim full = NewFile(folder, "full.bin", 1000), empty = NewFile(folder, "empty.bin", 0)
        Dim bar As New ProgressBar, status As New StatusBar
        Assert.Equal("Ready", WipeFile(full, bar, status))
        ' The wipe writes whole blocks, so 1000 bytes becomes one full block of 1024 'W'
        ' characters.
        Assert.Equal(New String("W"c, 1024), File.ReadAllText(full))
        Assert.Equal("Ready", WipeFile(empty, bar, status))
        ' An empty file gets no block at all and stays at zero length.
        Assert.Equal(0, New FileInfo(empty).Length)
    End Sub

    <Fact>
    Public Sub CollectSubdirectoriesListsEachParentBeforeItsChildren()
        Dim folder = NewFolder()
        For Each name In {Path.Combine("a", "b", "c"), Path.Combine("a", "d"), "e"}
            Directory.CreateDirectory(Path.Combine(folder, name))
        Next
        ' Five slots hold a, a/b, a/b/c, a/d and e. nLoop is reset because CollectSubdirectories
        ' counts into it.
        ReDim _dirPaths(4)
        nLoop = 0
        CollectSubdirectories(folder)
        Assert.Equal(5, nLoop)
        For Each listed In _dirPaths
            Dim parent = Path.GetDirectoryName(listed)
            ' Top-level entries are skipped, because their parent is the root folder, which is
            ' never listed.
            If parent <> folder Then Assert.True(Array.IndexOf(_dirPaths, parent) < Array.IndexOf(_dirPaths, listed), listed)
        Next
    End Sub

    <Fact>
    Public Sub LoadSettingsTurnsDefaultsOnWithoutTheKeyAndReadsMissingValuesAsOff()
        NoSettings()
        ' ScreenSize starts false, so the next assertion proves that LoadSettings switched it on.
        ScreenSize = False
        LoadSettings()
        Assert.True(ScreenSize And LogScreen And ConfirmDelete)
        ' Called again, with the missing values read as off, all three are expected false.
        LoadSettings()
        Assert.False(ScreenSize Or LogScreen Or ConfirmDelete)
    End Sub
End Class
