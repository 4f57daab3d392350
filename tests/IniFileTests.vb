''' <summary>
''' Runs PutIni and GetIni against an INI file in a random temp folder, which the constructor
''' creates and Dispose deletes recursively, so each test instance starts with no file.
''' </summary>
Public Class IniFileTests
    Implements IDisposable

    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly path As String = IO.Path.Combine(folder, "DXFDWG.ini")

    Public Sub New()
        IO.Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub PutIniThenGetIniGivesTheValuesBack()
        PutIni("DWG", "ver", "2000", path)
        PutIni("Exit", "FILEDIA", "1", path)
        ' A second write to the same key must win over the first when read back.
        PutIni("DWG", "ver", "2013", path)
        Assert.Equal("2013", GetIni("DWG", "ver", "", path))
        Assert.Equal("1", GetIni("Exit", "FILEDIA", "", path))
    End Sub

    <Fact>
    Public Sub MissingKeyOrFileGivesTheDefault()
        ' This read comes before any PutIni, so the file itself is still missing.
        Assert.Equal("def", GetIni("DWG", "ver", "def", path))
        PutIni("DWG", "ver", "2000", path)
        Assert.Equal("def", GetIni("DWG", "savefile", "def", path))
    End Sub

    <Fact>
    Public Sub LongValueIsCutTo254Characters()
        PutIni("DWG", "ver", New String("x"c, 300), path)
        ' Writing 300 characters reads back 254, so GetIni returns at most 254.
        Assert.Equal(New String("x"c, 254), GetIni("DWG", "ver", "", path))
    End Sub
End Class
