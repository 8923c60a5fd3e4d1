Imports System.Runtime.InteropServices

''' <summary>Jobs M1 to M14 of the maps database window (FormModList).</summary>
<Collection("program")>
Public Class MapsTests

    ''' <summary>
    ''' RegisterHotKey returns nonzero on success and zero when the combination is already taken.
    ''' That makes it a probe for whether the maps window holds a key: 0 while the window is open, 1
    ''' after it closes, and the probe's own registration is released at once.
    ''' </summary>
    Private Declare Function RegisterHotKey Lib "User32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Private Declare Function UnregisterHotKey Lib "User32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer

    ''' <summary>Opens the maps window and scans the folders into it.</summary>
    Private Function Maps(ParamArray names As String()) As FormModList
        ' Maps creates each named mod in the archive, opens the maps window and runs its refresh,
        ' so the folders are in the database and the grid before it returns the opened window.
        For Each n In names
            MakeMod(ArchiveDir(), n)
        Next
        Settle()
        UI(Sub() Main.Button_Mod_List.PerformClick())
        Settle()
        UI(Sub() ModList.Button_Refresh_List.PerformClick())
        Settle()
        Return ModList
    End Function

    ''' <summary>
    ''' Rows gives the "map" cell of each grid row in display order, for checks of filtering and
    ''' ordering.
    ''' </summary>
    Private Function Rows(m As FormModList) As String()
        Return UI(Function() m.DataGridView_Maps.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("map").Value)).ToArray())
    End Function

    ''' <summary>
    ''' Pick selects a map by name and waits until the data box title shows that name, because the
    ''' data can load after the call returns.
    ''' </summary>
    Private Sub Pick(m As FormModList, name As String)
        UI(Sub() m.SelectThisMap(name))
        WaitFor(Function() m.GroupBox_Mod_Data.Text = name)
    End Sub

    ''' <summary>M1: lists filled, grid from the database, hot key registered and released on close.</summary>
    <Fact>
    Public Sub OpeningFillsTheListsAndRegistersTheHotKey()
        Dim m = Maps("zm_open")
        Assert.Equal(5, UI(Function() m.ComboBox_Dimensione.Items.Count))
        Assert.Equal("Size: any", UI(Function() m.ComboBox_Search_Dimensione.Items(0)))
        Assert.Equal(39, UI(Function() m.ComboBox_Search_Ambiente.Items.Count))
        Assert.Equal(3, UI(Function() m.ComboBox_orderBy.Items.Count))
        Assert.Equal("F12", UI(Function() m.ComboBox_shot_hotkey.Text))
        ' The grid shows as many rows as the database list of maps that have a path.
        Assert.Equal(UI(Function() DatabaseTools.Db_GetListDatiMod("nome asc").Count), Rows(m).Length)
        Assert.Equal(0, RegisterHotKey(IntPtr.Zero, 1, FormModList.MOD_CONTROL, Keys.F12))
        UI(Sub() m.Close())
        Assert.Equal(1, RegisterHotKey(IntPtr.Zero, 1, FormModList.MOD_CONTROL, Keys.F12))
        UnregisterHotKey(IntPtr.Zero, 1)
        ' a new window shows the autoscan setting in its box
        UI(Sub()
               ' AutoScanMaps is set before the window reopens, and the new window's checkbox must
               ' follow it.
               Main.AutoScanMaps = True
               Main.Button_Mod_List.PerformClick()
           End Sub)
        Assert.True(UI(Function() ModList.CheckBox_Enable_Autoscan.Checked))
    End Sub

    ''' <summary>M2: the scan stores each mod folder once, Cancel stops it, autoscan follows the folder count.</summary>
    <Fact>
    Public Sub ScanStoresModFoldersOnceAndAutoscanFollowsTheCount()
        ' zm_scan_installed exists only in the mods folder, with a picture named after it in the
        ' archive folder. The scan stores it with that file name as immagine.
        MakeMod(ModsDir(), "zm_scan_installed")
        Using b As New Bitmap(4, 4)
            b.Save(Path.Combine(Local(ArchiveDir()), "zm_scan_installed.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        Dim m = Maps("zm_scan")
        Dim id As Integer = UI(Function() DatabaseTools.Db_CheckIfModExists("zm_scan"))
        Assert.True(id > 0)
        Assert.Equal("zm_scan_installed.jpg", UI(Function() DatabaseTools.Db_GetDatiMod("zm_scan_installed")).immagine)
        ' a map of the mods folder shows its stored visits
        UI(Sub() DatabaseTools.Db_SetDatiModVisiteIncrement("zm_scan_installed"))
        ' After one visit and a rescan, the grid shows "1" for the mods-folder map. The second
        ' scan also keeps zm_scan's id and lists it once, so rescanning adds no duplicates.
        UI(Sub() m.Button_Refresh_List.PerformClick())
        Settle()
        Assert.Equal("1", UI(Function() CStr(m.DataGridView_Maps.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("map").Value) = "zm_scan_installed").Cells("visits").Value)))
        Assert.Equal(id, UI(Function() DatabaseTools.Db_CheckIfModExists("zm_scan")))
        Assert.Equal(1, Rows(m).Count(Function(r) r = "zm_scan"))

        ' Six new folders are scanned while AlertForm is shown. Cancelling as soon as it appears
        ' leaves fewer than six of them listed.
        For i As Integer = 1 To 6
            MakeMod(ArchiveDir(), "zm_many" & i)
        Next
        UI(Sub()
               m.Button_Refresh_List.PerformClick()
           End Sub)
        WaitFor(Function() MyProject.Forms.AlertForm.isVisible)
        UI(Sub() Hidden(MyProject.Forms.AlertForm, "buttonCancel_Click", Nothing, EventArgs.Empty))
        Settle()
        Assert.True(Rows(m).Count(Function(r) r.StartsWith("zm_many")) < 6)

        MakeMod(ArchiveDir(), "zm_auto")
        ' With refresh.txt holding "1" in the working directory, activating the window does not
        ' add zm_auto. Once the file is deleted and autoscan is turned off and on, activation
        ' scans and zm_auto appears.
        File.WriteAllText("refresh.txt", "1")
        UI(Sub() Hidden(m, "OnActivated", EventArgs.Empty))
        Settle()
        Assert.DoesNotContain("zm_auto", Rows(m))
        File.Delete("refresh.txt")
        UI(Sub() m.CheckBox_Enable_Autoscan.Checked = False)
        UI(Sub() m.CheckBox_Enable_Autoscan.Checked = True)
        UI(Sub() Hidden(m, "OnActivated", EventArgs.Empty))
        Settle()
        Assert.Contains("zm_auto", Rows(m))
    End Sub

    ''' <summary>M3, M4: a map's data shows when selected; Save (button, menu) and the favourite box store it.</summary>
    <Fact>
    Public Sub SelectedMapShowsItsDataAndSavesIt()
        Dim m = Maps("zm_edit", "zm_other_edit")
        Pick(m, "zm_edit")
        ' Save stores titolo, difficolta and descrizione, while the favourite box writes favorite
        ' = 1 at once, without Save.
        UI(Sub()
               m.TextBox_Titolo.Text = "Five"
               m.ComboBox_Difficolta.SelectedIndex = 4
               m.TextBox_Descrizione.Text = "Pentagon, it's hard"
               m.TextBox_Map_Link.Text = "www.maps.example/five"
               m.Button_Save.PerformClick()
           End Sub)
        Dim d = UI(Function() DatabaseTools.Db_GetDatiMod("zm_edit"))
        Assert.Equal("Five", d.titolo)
        Assert.Equal(4, d.difficolta)
        Assert.Equal("Pentagon, it's hard", d.descrizione)
        UI(Sub() m.CheckBox_favorite.Checked = True)
        Assert.Equal(1, UI(Function() DatabaseTools.Db_GetDatiMod("zm_edit")).favorite)

        ' the click event names its row while the selection is still the row being left (a
        ' favourite, the clicked map is not); the grid selects the row after it; a header click
        ' loads nothing
        Dim other As Integer = Array.IndexOf(Rows(m), "zm_other_edit")
        ' The cell click for zm_other_edit's row arrives while zm_edit is still selected, then a
        ' header click (row -1) loads nothing, and then the selection moves to zm_other_edit,
        ' which loads it. Neither map's favorite changes, and the later Save leaves zm_edit's
        ' title as "Five".
        UI(Sub()
               Hidden(m.DataGridView_Maps, "OnCellClick", New DataGridViewCellEventArgs(1, other))
               Hidden(m, "DataGridView_Maps_CellClick", m.DataGridView_Maps, New DataGridViewCellEventArgs(1, -1))
               m.DataGridView_Maps.ClearSelection()
               m.DataGridView_Maps.Rows(other).Selected = True
           End Sub)
        Assert.Equal("zm_other_edit", UI(Function() m.TextBox_Titolo.Text))
        Assert.Equal(0, UI(Function() DatabaseTools.Db_GetDatiMod("zm_other_edit")).favorite)
        Assert.Equal(1, UI(Function() DatabaseTools.Db_GetDatiMod("zm_edit")).favorite)
        UI(Sub() m.Button_Save.PerformClick())
        Assert.Equal("Five", UI(Function() DatabaseTools.Db_GetDatiMod("zm_edit")).titolo)
        ' the arrow keys load the row they move to
        Pick(m, "zm_other_edit")
        ' The Up key loads the row above zm_other_edit in the grid.
        UI(Sub() Hidden(m.DataGridView_Maps, "OnKeyDown", New KeyEventArgs(Keys.Up)))
        Assert.Equal(Rows(m)(other - 1), UI(Function() m.GroupBox_Mod_Data.Text))
        ' Reloading zm_edit shows its saved values. The link label is visible because a link was
        ' saved, and "Played 0 times" shows because it has no visits. Play stays disabled because
        ' no audio note was recorded for this map.
        Pick(m, "zm_edit")
        Assert.Equal("Five", UI(Function() m.TextBox_Titolo.Text))
        Assert.Equal(4, UI(Function() m.ComboBox_Difficolta.SelectedIndex))
        Assert.True(UI(Function() m.Label_Map_Link_Open.Visible))
        Assert.StartsWith("Played 0 times, ", UI(Function() m.Label_Visite.Text))
        Assert.NotNull(UI(Function() m.PictureBox_MapImage.Image))
        Assert.False(UI(Function() m.Button_Play_Audio.Enabled))

        ' The menu item saves the same way as the button, storing porte as index 2.
        UI(Sub()
               m.ComboBox_Porte.SelectedIndex = 2
               m.SaveCurrentMapDataToolStripMenuItem.PerformClick()
           End Sub)
        Assert.Equal(2, UI(Function() DatabaseTools.Db_GetDatiMod("zm_edit")).porte)
    End Sub

    ''' <summary>M5, M6: search by text, description, option, new and favourite maps; Reset; order.</summary>
    <Fact>
    Public Sub SearchFiltersAndOrdersTheList()
        ' beta gets a description, size 3, pozioni 2, the favourite flag and one visit, and alpha
        ' gets none of these, so each filter below separates the two.
        Dim m = Maps("zm_find_alpha", "zm_find_beta")
        Pick(m, "zm_find_beta")
        UI(Sub()
               m.TextBox_Descrizione.Text = "a hidden moon base"
               m.ComboBox_Dimensione.SelectedIndex = 3
               m.ComboBox_Pozioni.SelectedIndex = 2
               m.Button_Save.PerformClick()
               m.CheckBox_favorite.Checked = True
           End Sub)
        UI(Sub() DatabaseTools.Db_SetDatiModVisiteIncrement("zm_find_beta"))

        ' "FIND_ALPHA" in upper case finds zm_find_alpha, so the name search ignores case.
        UI(Sub()
               m.TextBox_Search_Nome.Text = "FIND_ALPHA"
               m.Button_Search.PerformClick()
           End Sub)
        Assert.Equal({"zm_find_alpha"}, Rows(m))
        ' A key press of Enter (character 13) in the name box runs the search. "moon" is only in
        ' beta's description, so nothing matches until description search is turned on.
        UI(Sub()
               m.TextBox_Search_Nome.Text = "moon"
               Hidden(m.TextBox_Search_Nome, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
           End Sub)
        Assert.Empty(Rows(m))
        UI(Sub()
               m.CheckBox_Search_Description.Checked = True
               m.Button_Search.PerformClick()
           End Sub)
        Assert.Equal({"zm_find_beta"}, Rows(m))

        UI(Sub() m.Button_Search_Reset_Fields.PerformClick())
        Assert.Contains("zm_find_alpha", Rows(m))
        ' Index 3 in the search size box finds only beta, whose size was saved as index 3. The
        ' same holds for pozioni with index 2.
        UI(Sub()
               m.ComboBox_Search_Dimensione.SelectedIndex = 3
               m.Button_Search.PerformClick()
           End Sub)
        Assert.Equal({"zm_find_beta"}, Rows(m))
        UI(Sub()
               m.Button_Search_Reset_Fields.PerformClick()
               m.ComboBox_Search_Pozioni.SelectedIndex = 2
               m.Button_Search.PerformClick()
           End Sub)
        Assert.Equal({"zm_find_beta"}, Rows(m))
        ' Showing new maps keeps alpha, which has no visits, and drops beta, which has one.
        ' Showing favourites does the reverse.
        UI(Sub()
               m.Button_Search_Reset_Fields.PerformClick()
               m.CheckBox_Show_New_Maps.Checked = True
               m.Button_Search.PerformClick()
           End Sub)
        Assert.Contains("zm_find_alpha", Rows(m))
        Assert.DoesNotContain("zm_find_beta", Rows(m))
        UI(Sub()
               m.CheckBox_Show_New_Maps.Checked = False
               m.CheckBox_Show_Favorite.Checked = True
               m.Button_Search.PerformClick()
           End Sub)
        Assert.Contains("zm_find_beta", Rows(m))
        Assert.DoesNotContain("zm_find_alpha", Rows(m))

        ' The order chosen is applied by Reset. Index 2 puts alpha (0 visits) before beta (1
        ' visit), and index 0 gives rows in ordinal name order.
        UI(Sub()
               m.CheckBox_Show_Favorite.Checked = False
               m.ComboBox_orderBy.SelectedIndex = 2
               m.Button_Search_Reset_Fields.PerformClick()
           End Sub)
        Dim byVisits = Rows(m).ToList()
        Assert.True(byVisits.IndexOf("zm_find_alpha") < byVisits.IndexOf("zm_find_beta"))
        UI(Sub()
               m.ComboBox_orderBy.SelectedIndex = 0
               m.Button_Search_Reset_Fields.PerformClick()
           End Sub)
        Assert.Equal(Rows(m).OrderBy(Function(r) r, StringComparer.Ordinal), Rows(m))
    End Sub

    ''' <summary>M7, M8: a random map is selected; the selected map runs from the button, double click, Enter and menu.</summary>
    <Fact>
    Public Sub RandomAndRunSelectTheMapToRun()
        MakeMod(ModsDir(), "zm_rand_installed")
        Dim m = Maps("zm_rand1", "zm_rand2", "zm_rand3")
        ' Random selects a grid row and also loads that map into the data box.
        UI(Sub() m.Button_Random_Map.PerformClick())
        Dim chosen As String = UI(Function() CStr(m.DataGridView_Maps.SelectedRows(0).Cells("map").Value))
        Assert.Equal(chosen, UI(Function() m.GroupBox_Mod_Data.Text))
        ' every row can come up, the first one too
        Dim picked As New HashSet(Of Integer)
        ' Up to 2000 presses, stopping once row 0 and some other row have both come up. Row 0 must
        ' be among the picks.
        For i As Integer = 1 To 2000
            picked.Add(UI(Function()
                              m.Button_Random_Map.PerformClick()
                              Return m.DataGridView_Maps.SelectedRows(0).Index
                          End Function))
            If picked.Contains(0) AndAlso picked.Count > 1 Then Exit For
        Next
        Assert.Contains(0, picked)

        ' a map run from the main window's mods list leaves the selected archived map to run from
        ' the archive list: copied before and removed after
        Pick(m, "zm_rand1")
        UI(Sub() Main.Button_Refresh.PerformClick())
        Settle()
        SelectOnly(Main.ListBox_CodModsFolders, "zm_rand_installed")
        SelectOnly(Main.ListBox_MapsArchivieFolders, "zm_rand1")
        Answer(DialogResult.OK)
        ' OK runs the map selected in the mods list. Then the double click runs the selected
        ' archive map, so cod.bat starts with an xcopy from zm_rand1's archive folder.
        UI(Sub() Main.Button_RunFromCodMods.PerformClick())
        Settle()
        Answer(DialogResult.OK)
        UI(Sub() Hidden(Main.ListBox_MapsArchivieFolders, "OnDoubleClick", EventArgs.Empty))
        Assert.Contains("xcopy """ & ArchiveDir() & "zm_rand1\*""", File.ReadAllText(Docs & "cod.bat"))
        Settle()

        Pick(m, "zm_rand2")
        Answer(DialogResult.OK)
        ' The run button, the double click, Enter and the menu item each write cod.bat with
        ' fs_game set to the map picked in the grid.
        UI(Sub() m.Button_List_Run_Cod.PerformClick())
        Assert.Contains("fs_game ""mods/zm_rand2""", File.ReadAllText(Docs & "cod.bat"))
        Settle()
        ' The row index is found before Pick, so the double-click event can name zm_rand3's row.
        Dim row As Integer = Array.IndexOf(Rows(m), "zm_rand3")
        Pick(m, "zm_rand3")
        Answer(DialogResult.OK)
        UI(Sub() Hidden(m.DataGridView_Maps, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, row)))
        Assert.Contains("fs_game ""mods/zm_rand3""", File.ReadAllText(Docs & "cod.bat"))
        Settle()
        Pick(m, "zm_rand2")
        Answer(DialogResult.OK)
        ' Enter arrives as both key down and key press. The grid may move to the next row, yet the
        ' map run is still zm_rand2, the one picked.
        UI(Sub()
               Hidden(m.DataGridView_Maps, "OnKeyDown", New KeyEventArgs(Keys.Enter))
               Hidden(m.DataGridView_Maps, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
           End Sub)
        Assert.Contains("fs_game ""mods/zm_rand2""", File.ReadAllText(Docs & "cod.bat"))
        Settle()
        ' Enter on the last row, where the grid does not move, runs that row
        Dim last As String = Rows(m).Last()
        Pick(m, last)
        Answer(DialogResult.OK)
        UI(Sub()
               Hidden(m.DataGridView_Maps, "OnKeyDown", New KeyEventArgs(Keys.Enter))
               Hidden(m.DataGridView_Maps, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
           End Sub)
        Assert.Contains("fs_game ""mods/" & last & """", File.ReadAllText(Docs & "cod.bat"))
        Settle()
        Pick(m, "zm_rand1")
        Answer(DialogResult.OK)
        UI(Sub() m.RunSelectedMapToolStripMenuItem.PerformClick())
        Assert.Contains("fs_game ""mods/zm_rand1""", File.ReadAllText(Docs & "cod.bat"))
        Settle()

        ' with no map listed, Random picks nothing
        UI(Sub() DatabaseTools.Db_SetDatiModPathToNull())
        ' With the paths cleared, Random leaves the grid empty without failing. The refresh after
        ' it rescans the folders so their maps are listed again.
        UI(Sub() m.Button_Random_Map.PerformClick())
        Assert.Empty(Rows(m))
        UI(Sub() m.Button_Refresh_List.PerformClick())
        Settle()
    End Sub

    ''' <summary>M9: a picture is chosen (copied as map.ext), zoomed and removed.</summary>
    <Fact>
    Public Sub PictureIsChosenZoomedAndRemoved()
        Dim m = Maps("zm_pic")
        Pick(m, "zm_pic")
        Dim png As String = Path.Combine(Home, "picture.png")
        Using b As New Bitmap(40, 30)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        ' Clicking the picture box of a map without a picture opens the file dialog. The chosen
        ' png is copied into the archive as zm_pic.png, and Save stores that name.
        Choose(m.OpenFileDialog_Image, png)
        UI(Sub() Hidden(m.PictureBox_MapImage, "OnClick", EventArgs.Empty))
        Assert.True(File.Exists(Path.Combine(Local(ArchiveDir()), "zm_pic.png")))
        UI(Sub() m.Button_Save.PerformClick())
        Assert.Equal("zm_pic.png", UI(Function() DatabaseTools.Db_GetDatiMod("zm_pic")).immagine)

        ' With a picture set, the same click opens FormImage at full size (40 pixels wide).
        ' Removing the picture and saving stores an empty immagine.
        UI(Sub() Hidden(m.PictureBox_MapImage, "OnClick", EventArgs.Empty))
        Assert.True(UI(Function() MyProject.Forms.FormImage.Visible))
        Assert.Equal(40, UI(Function() MyProject.Forms.FormImage.PictureBox1.Image.Width))
        UI(Sub() MyProject.Forms.FormImage.Close())

        UI(Sub()
               Hidden(m.Label_Remove_Image, "OnClick", EventArgs.Empty)
               m.Button_Save.PerformClick()
           End Sub)
        Assert.Equal("", UI(Function() DatabaseTools.Db_GetDatiMod("zm_pic")).immagine)
    End Sub

    ''' <summary>M11: my map list as text, HTML page and the page that sends it.</summary>
    <Fact>
    Public Sub MapListIsWrittenAsTextAndPages()
        Dim m = Maps("zm_listed")
        Pick(m, "zm_listed")
        UI(Sub()
               m.TextBox_Map_Link.Text = "http://maps.example/listed"
               m.Button_Save.PerformClick()
               m.Button_Search_Reset_Fields.PerformClick()
               m.Button_List_Map_Txt.PerformClick()
           End Sub)
        ' map-list.txt holds "name|link" lines, the HTML page puts the name in a table cell, and
        ' sendlist.html has the same line followed by ^crlf^.
        Assert.Contains("zm_listed|http://maps.example/listed", File.ReadAllLines(Docs & "map-list.txt"))
        Assert.Contains("<td>zm_listed</td>", File.ReadAllText(Docs & "map-list.txt.html"))
        Assert.Contains("zm_listed|http://maps.example/listed^crlf^", File.ReadAllText(Docs & "sendlist.html"))
    End Sub

    ''' <summary>M12: Rec and Stop save the map's audio note; Play becomes possible.</summary>
    <Fact>
    Public Sub AudioNoteIsRecordedAndPlayed()
        Dim m = Maps("zm_audio")
        Pick(m, "zm_audio")
        ' The note is saved in the archive folder as the map name with .wav. After 500 ms of
        ' recording, the file must begin with RIFF and be longer than the 44-byte WAV header plus
        ' 4000 bytes.
        Dim wav As String = Path.Combine(Local(ArchiveDir()), "zm_audio.wav")
        UI(Sub() m.Button_Rec_Audio.PerformClick())
        Assert.Equal("Recording...", UI(Function() m.Label_Recording.Text))
        Threading.Thread.Sleep(500)
        UI(Sub() m.Button_Stop_Audio.PerformClick())
        Dim bytes As Byte() = File.ReadAllBytes(wav)
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(bytes, 0, 4))
        Assert.True(bytes.Length > 44 + 4000)
        Assert.True(UI(Function() m.Button_Play_Audio.Enabled))
        UI(Sub() m.Button_Play_Audio.PerformClick())
        Assert.Equal("Playing...", UI(Function() m.Label_Recording.Text))
        UI(Sub() m.Button_Stop_Audio.PerformClick())
    End Sub

    ''' <summary>M13: the hot key, pressed through the X server, takes a screenshot as the map's picture; key and method are kept.</summary>
    <Fact>
    Public Sub HotKeyTakesAScreenshotOfTheSelectedMap()
        Dim m = Maps("zm_shot")
        Pick(m, "zm_shot")
        Dim jpg As String = Path.Combine(Local(ArchiveDir()), "zm_shot.jpg")
        ' Ctrl+F12 is pressed through XdoTool. The screenshot saved as zm_shot.jpg has the primary
        ' screen's size, and its name becomes the map's immagine.
        XdoTool("key ctrl+F12")
        WaitFor(Function() File.Exists(jpg))
        Using shot = Image.FromFile(jpg)
            Assert.Equal(Screen.PrimaryScreen.Bounds.Size, shot.Size)
        End Using
        Assert.Equal("zm_shot.jpg", UI(Function() DatabaseTools.Db_GetDatiMod("zm_shot")).immagine)

        UI(Sub()
               m.ComboBox_shot_hotkey.SelectedIndex = 3
               m.ComboBox_shot_method.SelectedIndex = 1
               m.Button1.PerformClick()
               Main.Save_Settings()
           End Sub)
        Assert.Contains("Ctrl + F4", Dialogs.Last())
        Dim lines = File.ReadAllText(Docs & "settings.ini").Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal("3", lines(10))
        Assert.Equal("1", lines(11))
        Assert.Equal(0, RegisterHotKey(IntPtr.Zero, 1, FormModList.MOD_CONTROL, Keys.F4))
        File.Delete(jpg)
        XdoTool("key ctrl+F4")
        WaitFor(Function() File.Exists(jpg))
        ' The hot key and method boxes are set back, so later windows start from those settings.
        UI(Sub()
               m.ComboBox_shot_hotkey.SelectedIndex = 11
               m.ComboBox_shot_method.SelectedIndex = 0
           End Sub)
    End Sub

    ''' <summary>M14: a typed letter jumps to a map; map name or title column; the database folder opens.</summary>
    <Fact>
    Public Sub KeysColumnsAndDatabaseFolder()
        Dim m = Maps("qz_jump")
        ' qz_jump is the only map here whose name starts with q, so typing "q" must select it.
        UI(Sub() Hidden(m.DataGridView_Maps, "OnKeyPress", New KeyPressEventArgs("q"c)))
        Assert.Equal("qz_jump", UI(Function() CStr(m.DataGridView_Maps.SelectedRows(0).Cells("map").Value)))
        ' ShowMapName shows the map column and hides the title column, and unchecking it shows
        ' titles again.
        UI(Sub() m.CheckBox_ShowMapName.Checked = True)
        Assert.True(UI(Function() m.DataGridView_Maps.Columns("map").Visible AndAlso Not m.DataGridView_Maps.Columns("title").Visible))
        UI(Sub() m.CheckBox_ShowMapName.Checked = False)
        Assert.True(UI(Function() m.DataGridView_Maps.Columns("title").Visible))
        ' The database folder is CoDWaW_MM\database under Home, opened through explorer.
        UI(Sub() m.Button_Open_Db_Folder.PerformClick())
        WaitFor(Function() OpenedLines().Contains("explorer.exe " & Home & "\CoDWaW_MM\database"))
    End Sub

End Class
