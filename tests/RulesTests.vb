''' <summary>
''' The conversions and checks that the jobs rest on: dates and texts as the database keeps them,
''' paths, links and mod folders.
''' </summary>
Public Class RulesTests

    <Fact>
    Public Sub DatesRoundTripThroughTheDatabaseForm()
        ' Worked numbers: 7 March 2024 at 09:05:02 becomes the fourteen-digit yyyyMMddHHmmss
        ' database text and reads back as the same date. db2data gives day/month/two-digit year.
        ' db2dateClass keeps only the day. The two display helpers give a four-digit year and the
        ' 24-hour time.
        Dim d As New Date(2024, 3, 7, 9, 5, 2)
        Assert.Equal("20240307090502", DateConvert_DateToDb(d))
        Assert.Equal(d, DateConvert_DbToDate("20240307090502"))
        Assert.Equal("07/03/24", db2data("20240307090502"))
        Assert.Equal(New Date(2024, 3, 7), db2dateClass("20240307090502"))
        Assert.Equal("07/03/2024", DateConvert_getDateStringFromDateTime(d))
        Assert.Equal("09:05:02", DateConvert_getTimeStringFromDateTime(d))
    End Sub

    <Fact>
    Public Sub TextKeepsItsApostrophesAcrossTheDatabase()
        ' The stored form must hold no apostrophe, yet reading it back must give the original
        ' text, so the two conversions have to undo each other exactly.
        Dim stored As String = Convert_TextToDb("Nacht der 'Untoten'")
        Assert.DoesNotContain("'", stored)
        Assert.Equal("Nacht der 'Untoten'", Convert_DbToText(stored))
        ' The number is padded on the left with the given character up to the given width. A
        ' number already wider, such as 1234 against width 3, comes back whole rather than cut.
        Assert.Equal("007", getStringFromInt(7, "0", 3))
        Assert.Equal("1234", getStringFromInt(1234, "0", 3))
        ' Apostrophe, double quote, ampersand and CR LF are each replaced by a caret-wrapped
        ' token, traced here in input order.
        Assert.Equal("^apex^a^dqut^^ecom^^crlf^", parseStringForParameter("'a""&" & vbCrLf))
    End Sub

    <Fact>
    Public Sub PathsSplitAtTheLastBackslash()
        ' A name without any backslash is returned whole.
        Assert.Equal("a.ff", GetFileNameFromPath("C:\maps\zm_x\a.ff"))
        Assert.Equal("a.ff", GetFileNameFromPath("a.ff"))
        ' The folder part keeps its trailing backslash. A path that ends in a backslash, or a bare
        ' file name, gives empty text.
        Assert.Equal("C:\maps\", GetPathFromPathAndFileName("C:\maps\a.ff"))
        Assert.Equal("", GetPathFromPathAndFileName("C:\maps\"))
        Assert.Equal("", GetPathFromPathAndFileName("a.ff"))
        ' Only the text after the last dot counts, so "a.tar.gz" gives "gz".
        Assert.Equal("gz", GetFileExtension("a.tar.gz"))
        Dim folder As String = "C:\maps"
        ' The call is made twice to check that a backslash is added only when it is missing,
        ' leaving exactly one at the end.
        addBackSlashToString(folder)
        addBackSlashToString(folder)
        Assert.Equal("C:\maps\", folder)
    End Sub

    <Fact>
    Public Sub LinksNeedAKnownPrefix()
        Dim link As String = "www.maps.example/x"
        Assert.True(CheckHttpLinkString(link))
        Assert.Equal("http://www.maps.example/x", link)
        Assert.True(CheckHttpLinkString("https://maps.example"))
        ' Other schemes, a scheme with no host, and Nothing are all rejected.
        Assert.False(CheckHttpLinkString("ftp://maps.example/x"))
        Assert.False(CheckHttpLinkString("http://"))
        Assert.False(CheckHttpLinkString(Nothing))
    End Sub

    <Fact>
    Public Sub AModFolderHoldsAnFfOrIwdFile()
        ' A fresh folder under the temp directory, named with a GUID, keeps separate runs from
        ' seeing each other's files.
        Dim root As String = Path.Combine(Path.GetTempPath(), "modcheck" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "zm_ff"))
        File.WriteAllText(Path.Combine(root, "zm_ff", "mod.ff"), "")
        Directory.CreateDirectory(Path.Combine(root, "zm_iwd"))
        File.WriteAllText(Path.Combine(root, "zm_iwd", "z_sounds.iwd"), "")
        Directory.CreateDirectory(Path.Combine(root, "notes"))
        File.WriteAllText(Path.Combine(root, "notes", "readme.txt"), "")
        ' A folder counts as a mod folder when it holds a .ff or an .iwd file. A folder with other
        ' files, or one that does not exist, gives False.
        Assert.True(CheckIsValidModFolder(Path.Combine(root, "zm_ff")))
        Assert.True(CheckIsValidModFolder(Path.Combine(root, "zm_iwd")))
        Assert.False(CheckIsValidModFolder(Path.Combine(root, "notes")))
        Assert.False(CheckIsValidModFolder(Path.Combine(root, "missing")))
        ' The lookup takes the root with a trailing slash and the map name. It returns Nothing
        ' while no picture sits next to the map folder, and the extension once "zm_ff.jpg" exists.
        Assert.Null(CheckIfMapImageExists(root & "/", "zm_ff"))
        File.WriteAllText(Path.Combine(root, "zm_ff.jpg"), "")
        Assert.Equal("jpg", CheckIfMapImageExists(root & "/", "zm_ff"))
        ' Here 1 gives True and 2 gives False.
        Assert.True(int2bool(1))
        Assert.False(int2bool(2))
    End Sub

End Class
