<Collection("program")>
Public Class StartTests

    ''' <summary>A1: the first start, up to the lists, the update check, chat, game check and licence.</summary>
    <Fact>
    Public Sub FirstStartPreparesTheDocumentsAndScansTheFolders()
        Assert.True(File.Exists(Path.Combine(Home, "CoDWaW_MM", "database", "db.mdb")))
        For Each column In {"linkhttp", "soul_box", "favorite"}
            Assert.True(DatabaseTools.DoesFieldExist("mods", column, "Data Source=" & Home & "/CoDWaW_MM/database/db.mdb"))
        Next
        Assert.Contains(NotepadTexts, Function(t) t.Contains("Licence"))
        ' the site has this version: no offer, and the news once
        Assert.Contains(NotepadTexts, Function(t) t.Contains("News"))
        Assert.DoesNotContain(StartDialogs, Function(d) d.Contains("Update available"))
        WaitFor(Function() Main.Label_motd.Text.StartsWith("Welcome to the maps"))
        Assert.Contains(StartDialogs, Function(d) d.Contains("codwaw.exe was not found"))
        Assert.True(StartChatShown)
        Assert.Equal("28960", UI(Function() Main.TextBox_Cod_Port.Text))
        Assert.Equal(Home & "\CoDWaW_Maps\", ArchiveDir())
        Assert.EndsWith("Local\Activision\CoDWaW\mods\", ModsDir())
        Assert.Contains("zm_start", UI(Function() Main.ListBox_MapsArchivieFolders.Items.Cast(Of String).ToArray()))
    End Sub

End Class
