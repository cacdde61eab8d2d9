''' <summary>
''' Checks clsINI against small INI files written to temporary paths: keyed reads with a default,
''' writes that replace keys, add keys or create sections and files, and listing the keys of one
''' section.
''' </summary>
Public Class clsINITests

    Private Function tempIni(ByVal ParamArray lines() As String) As String
        Dim f As String = Path.GetTempFileName()
        File.WriteAllLines(f, lines)
        Return f
    End Function

    <Fact>
    Public Sub ReadsKeyOfSectionAndDefaultWhenMissing()
        ' Section B's K has spaces around the equals sign and a trailing semicolon comment, which
        ' the read must drop.
        Dim f = tempIni("[A]", "K=1", "[B]", "K = due ; commento", "X=3")
        Assert.Equal("due", clsINI.INI_LEGGI(f, "B", "K", "def"))
        Assert.Equal("def", clsINI.INI_LEGGI(f, "B", "Y", "def"))
        Assert.Equal("def", clsINI.INI_LEGGI(f, "C", "K", "def"))
        ' A key missing from its section is not taken from a later one.
        Assert.Equal("def", clsINI.INI_LEGGI(f, "A", "X", "def"))
        ' A missing file gives the default too.
        Assert.Equal("def", clsINI.INI_LEGGI(f & ".none", "A", "K", "def"))
    End Sub

    <Fact>
    Public Sub WritesIntoExistingAndNewSections()
        Dim f = tempIni("[A]", "K=1", "", "[B]", "Z=9")
        clsINI.INI_SCRIVI(f, "A", "K", "2")
        clsINI.INI_SCRIVI(f, "A", "N", "nuovo")
        clsINI.INI_SCRIVI(f, "B", "W", "fine")
        ' Section C does not exist yet, so this write appends a new section.
        clsINI.INI_SCRIVI(f, "C", "Q", "x")
        Assert.Equal("2", clsINI.INI_LEGGI(f, "A", "K", ""))
        Assert.Equal("nuovo", clsINI.INI_LEGGI(f, "A", "N", ""))
        Assert.Equal("", clsINI.INI_LEGGI(f, "B", "N", ""))
        Assert.Equal("fine", clsINI.INI_LEGGI(f, "B", "W", ""))
        Assert.Equal("x", clsINI.INI_LEGGI(f, "C", "Q", ""))
        ' Appending .ini names a file that does not exist, so the write must create it.
        Dim g As String = Path.GetTempFileName() & ".ini"
        clsINI.INI_SCRIVI(g, "S", "K", "v")
        Assert.Equal("v", clsINI.INI_LEGGI(g, "S", "K", ""))
    End Sub

    <Fact>
    Public Sub ListsTheKeysOfOneSection()
        ' The comment line must not be listed as a key.
        Dim f = tempIni("[A]", "K1=1", "; solo commento", "K2=2", "[B]", "K3=3")
        Assert.Equal(New String() {"K1", "K2"}, clsINI.INI_LEGGI(f, "A"))
        Assert.Equal(New String() {"K3"}, clsINI.INI_LEGGI(f, "B"))
        Assert.Empty(clsINI.INI_LEGGI(f, "C"))
    End Sub

End Class
