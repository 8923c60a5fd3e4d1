''' <summary>The rules of the maps database that the maps window rests on (DatabaseTools).</summary>
<Collection("program")>
Public Class DatabaseTests

    ''' <summary>
    ''' Store fills the fields a new record needs, with a fixed ultima_visita stamp and empty
    ''' descrizione, link and immagine, saves it and then reads it back by name. Because the caller
    ''' gets the read-back object, it carries the id the database gave the row. Saving that object
    ''' again updates the same row.
    ''' </summary>
    Private Function Store(name As String, Optional title As String = Nothing, Optional path As String = "x\") As Dati_mods
        ' titolo falls back to the name when no title is passed. The path defaults to "x\" because
        ' Db_GetListDatiMod leaves out maps whose mod_path is empty, as
        ' TheListKeepsMapsWithAPathInTheOrderAsked shows with db_nopath.
        Dim m As New Dati_mods With {.nome = name, .titolo = If(title, name), .mod_path = path, .ultima_visita = "20240101120000", .descrizione = "", .link = "", .immagine = ""}
        UI(Sub() DatabaseTools.Db_SetDatiMod(m))
        Return UI(Function() DatabaseTools.Db_GetDatiMod(name))
    End Function

    ''' <summary>
    ''' UpdateDatabase runs twice over a database that already holds a row. The second run must not
    ''' fail, and both the row and the mods table in db.mdb under Docs must still be there
    ''' afterwards.
    ''' </summary>
    <Fact>
    Public Sub UpgradeIsDoneOnceAndKeepsTheData()
        Store("db_keep")
        UI(Sub() DatabaseTools.UpdateDatabase())
        UI(Sub() DatabaseTools.UpdateDatabase())
        Assert.True(UI(Function() DatabaseTools.Db_CheckIfModExists("db_keep")) > 0)
        ' DoesTableExist takes the table name and a full connection string, built here from the
        ' Docs folder.
        Assert.True(UI(Function() DatabaseTools.DoesTableExist("mods", "Data Source=" & Docs & "database/db.mdb")))
    End Sub

    <Fact>
    Public Sub AMapIsStoredAndReadBackWithItsApostrophes()
        ' Db_CheckIfModExists gives 0 for a name never stored and the positive id for a stored
        ' one, so the same call serves as both an existence test and an id lookup.
        Assert.Equal(0, UI(Function() DatabaseTools.Db_CheckIfModExists("db_missing")))
        Dim m = Store("db_apostrophe", "Der Riese 'reloaded'")
        Assert.True(m.id > 0)
        Assert.Equal(m.id, UI(Function() DatabaseTools.Db_CheckIfModExists("db_apostrophe")))
        Assert.Equal("Der Riese 'reloaded'", m.titolo)
        ' Changing fields on the read-back object and saving it again must update the same row.
        ' The id stays the same, and difficolta and a link with an apostrophe in it come back
        ' unchanged.
        m.difficolta = 3
        m.link = "http://maps.example/it's"
        UI(Sub() DatabaseTools.Db_SetDatiMod(m))
        Dim again = UI(Function() DatabaseTools.Db_GetDatiMod("db_apostrophe"))
        Assert.Equal(m.id, again.id)
        Assert.Equal(3, again.difficolta)
        Assert.Equal("http://maps.example/it's", again.link)
        ' a picture and a link reach a map with an apostrophe in its name
        Store("db_it's")
        ' Here the apostrophe is in the map name itself, which both by-name updates use to find
        ' the row. The link of a fresh Store record is empty, so the link update is allowed to
        ' fill it.
        UI(Sub() DatabaseTools.Db_UpdateDatiModImage("db_it's", "db_it's.jpg"))
        UI(Sub() DatabaseTools.Db_UpdateDatiModLinkByName("db_it's", "http://maps.example/its"))
        Assert.Equal("db_it's.jpg", UI(Function() DatabaseTools.Db_GetDatiMod("db_it's")).immagine)
        Assert.Equal("http://maps.example/its", UI(Function() DatabaseTools.Db_GetDatiMod("db_it's")).link)
    End Sub

    ''' <summary>
    ''' Store does not set visite, and two increments read back as 2, so a new record starts at 0.
    ''' Each increment also rewrites ultima_visita. The stored stamp had an earlier date, so getting
    ''' today's date back proves the stamp was rewritten. Only the date part is compared, so the
    ''' time of day does not matter.
    ''' </summary>
    <Fact>
    Public Sub AVisitCountsAndStampsTheDate()
        Store("db_visit")
        UI(Sub() DatabaseTools.Db_SetDatiModVisiteIncrement("db_visit"))
        UI(Sub() DatabaseTools.Db_SetDatiModVisiteIncrement("db_visit"))
        Dim m = UI(Function() DatabaseTools.Db_GetDatiMod("db_visit"))
        Assert.Equal(2, m.visite)
        Assert.Equal(Today, DateConvert_DbToDate(m.ultima_visita).Date)
    End Sub

    ''' <summary>
    ''' b is stored before a, so name order differs from insertion order. The one visit given to b
    ''' makes "visite asc" put a (0 visits) before b (1 visit). The map with an empty path must be
    ''' missing from the list.
    ''' </summary>
    <Fact>
    Public Sub TheListKeepsMapsWithAPathInTheOrderAsked()
        Store("db_order_b", path:="x\")
        Store("db_order_a", path:="x\")
        Store("db_nopath", path:="")
        UI(Sub() DatabaseTools.Db_SetDatiModVisiteIncrement("db_order_b"))
        Dim byName = UI(Function() DatabaseTools.Db_GetListDatiMod("nome asc")).Cast(Of Dati_mods).Select(Function(m) m.nome).ToList()
        Assert.DoesNotContain("db_nopath", byName)
        ' Positions are compared instead of whole lists, because the database keeps rows stored by
        ' the other tests of the shared "program" collection.
        Assert.True(byName.IndexOf("db_order_a") < byName.IndexOf("db_order_b"))
        Dim byVisits = UI(Function() DatabaseTools.Db_GetListDatiMod("visite asc")).Cast(Of Dati_mods).Select(Function(m) m.nome).ToList()
        Assert.True(byVisits.IndexOf("db_order_a") < byVisits.IndexOf("db_order_b"))
    End Sub

    ''' <summary>
    ''' Db_UpdateDatiModLinkByName writes only where the stored link is empty. db_link_empty takes
    ''' the new link, and db_link_set keeps the one saved through Db_SetDatiMod.
    ''' </summary>
    <Fact>
    Public Sub ALinkIsFilledOnlyWhereThereIsNone()
        Store("db_link_empty")
        Dim m = Store("db_link_set")
        m.link = "http://maps.example/mine"
        UI(Sub() DatabaseTools.Db_SetDatiMod(m))
        UI(Sub() DatabaseTools.Db_UpdateDatiModLinkByName("db_link_empty", "http://maps.example/new"))
        UI(Sub() DatabaseTools.Db_UpdateDatiModLinkByName("db_link_set", "http://maps.example/new"))
        Assert.Equal("http://maps.example/new", UI(Function() DatabaseTools.Db_GetDatiMod("db_link_empty")).link)
        Assert.Equal("http://maps.example/mine", UI(Function() DatabaseTools.Db_GetDatiMod("db_link_set")).link)
    End Sub

End Class
