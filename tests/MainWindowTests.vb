''' <summary>Jobs A2 to A11 of the main window, on folders made for each test.</summary>
<Collection("program")>
Public Class MainWindowTests

    ''' <summary>
    ''' Items turns each entry into its text, so tests can check list contents by mod name.
    ''' </summary>
    Private Function Items(list As ListBox) As String()
        Return UI(Function() list.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
    End Function

    ''' <summary>
    ''' The refresh click sits between two Settle calls, so lists are read only after the scan it
    ''' starts has finished.
    ''' </summary>
    Private Sub Refresh()
        Settle()
        UI(Sub() Main.Button_Refresh.PerformClick())
        Settle()
    End Sub

    ''' <summary>A2: Save writes the 16 lines, a start loads them, Reset asks, closing saves.</summary>
    <Fact>
    Public Sub SettingsAreSavedLoadedResetAndSavedOnClose()
        ' settings.ini is read as CRLF-separated lines. The tests rely on these indexes: port at
        ' 3, fullscreen at 4 ("0" when unchecked), language at 5, chat user at 8, hot key at 10
        ' and screenshot method at 11.
        Dim ini As String = Docs & "settings.ini"
        UI(Sub()
               Main.TextBox_Cod_Port.Text = "28970"
               Main.CheckBox_Fullscreen.Checked = False
               Main.Button_Save_Settings.PerformClick()
           End Sub)
        Dim lines As String() = File.ReadAllText(ini).Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal(16, lines.Length)
        Assert.Equal("28970", lines(3))
        Assert.Equal("0", lines(4))

        lines(3) = "29000"
        lines(8) = "tester"
        File.WriteAllLines(ini, lines)
        UI(Sub() Hidden(Main, "Load_Settings"))
        Settle()
        Assert.Equal("29000", UI(Function() Main.TextBox_Cod_Port.Text))
        Assert.Equal("tester", Main.ChatUser)

        ' With Cancel as the answer to the Reset question, the port stays 29000. With OK, the
        ' defaults (port 28960 and chat user "anonymous") are restored and written to
        ' settings.ini.
        Answer(DialogResult.Cancel)
        UI(Sub() Main.Button_Reset_Settings.PerformClick())
        Assert.Equal("29000", UI(Function() Main.TextBox_Cod_Port.Text))
        Answer(DialogResult.OK)
        UI(Sub() Main.Button_Reset_Settings.PerformClick())
        Settle()
        Assert.Equal("28960", File.ReadAllLines(ini)(3))
        Assert.Equal("anonymous", Main.ChatUser)

        UI(Sub()
               Main.TextBox_Cod_Folder.Text = Game & "codwaw.exe"
               Main.TextBox_Cod_Port.Text = "28961"
               Hidden(Main, "OnClosing", New ComponentModel.CancelEventArgs())
           End Sub)
        Assert.Equal("28961", File.ReadAllLines(ini)(3))
    End Sub

    ''' <summary>A3: folders from the dialog, "\" added when leaving a box, the game exe and T4M.</summary>
    <Fact>
    Public Sub FoldersAreChosenAndTheGameIsChecked()
        ' archive keeps the current archive folder, which ends in "\", so it can be typed back
        ' after the dialog moves the archive elsewhere.
        Dim archive As String = ArchiveDir()
        Dim other As String = Path.Combine(Home, "OtherMaps")
        MakeMod(other, "zm_other")
        ' The folder chosen in FolderBrowserDialog1 becomes the archive folder with a trailing "\"
        ' added, and the archive list is rescanned from it, so zm_other appears.
        Choose(Main.FolderBrowserDialog1, other)
        UI(Sub() Main.Button_MapsArchivie_Folder_Select.PerformClick())
        Settle()
        Assert.Equal(other & "\", ArchiveDir())
        Assert.Contains("zm_other", Items(Main.ListBox_MapsArchivieFolders))

        ' Typing the old folder without its final "\" and leaving the box adds the backslash back
        ' and rescans, so zm_other drops out of the list.
        UI(Sub()
               Main.TextBox_MapsArchivie_Folder.Text = archive.TrimEnd("\"c)
               Hidden(Main.TextBox_MapsArchivie_Folder, "OnLostFocus", EventArgs.Empty)
           End Sub)
        Settle()
        Assert.Equal(archive, ArchiveDir())
        Assert.DoesNotContain("zm_other", Items(Main.ListBox_MapsArchivieFolders))

        ' With the game box empty, the exe chosen in OpenFileDialog1 fills it.
        Choose(Main.OpenFileDialog1, Game & "codwaw.exe")
        UI(Sub()
               Main.TextBox_Cod_Folder.Text = ""
               Main.Button_Cod_exe_select.PerformClick()
           End Sub)
        Assert.Equal(Game & "codwaw.exe", UI(Function() Main.TextBox_Cod_Folder.Text))

        ' A folder typed into the game box gets "\codwaw.exe" appended when focus leaves it. The
        ' file does not exist yet, so a message reports it as not found.
        Dim newGame As String = Path.Combine(Home, "Game2")
        Directory.CreateDirectory(newGame)
        UI(Sub()
               Main.TextBox_Cod_Folder.Text = newGame
               Hidden(Main.TextBox_Cod_Folder, "OnLostFocus", EventArgs.Empty)
           End Sub)
        Assert.Equal(newGame & "\codwaw.exe", UI(Function() Main.TextBox_Cod_Folder.Text))
        Assert.Contains("codwaw.exe was not found", Dialogs.Last())

        ' Once codwaw.exe exists, leaving the box again asks two questions. Yes then OK copy
        ' d3d9.dll from the working directory next to the exe, with the same content, and a
        ' message confirms the copy.
        File.WriteAllText(Path.Combine(newGame, "codwaw.exe"), "game")
        Answer(DialogResult.Yes, DialogResult.OK)
        UI(Sub() Hidden(Main.TextBox_Cod_Folder, "OnLostFocus", EventArgs.Empty))
        Assert.Equal(File.ReadAllText("d3d9.dll"), File.ReadAllText(Path.Combine(newGame, "d3d9.dll")))
        Assert.Contains("d3d9.dll has been copied", Dialogs.Last())
        ' The game box is set back to the shared game exe for the tests that follow.
        UI(Sub() Main.TextBox_Cod_Folder.Text = Game & "codwaw.exe")
    End Sub

    ''' <summary>A4: refresh by button and menu, "Tot: n", only mod folders in the archive list.</summary>
    <Fact>
    Public Sub RefreshListsOnlyModFoldersOfTheArchive()
        ' A folder made by MakeMod is listed in the archive, and a bare folder there is not. The
        ' total label equals the number of listed items. In the mods folder, the plain folder
        ' mods_any is still listed.
        MakeMod(ArchiveDir(), "zm_refresh")
        Directory.CreateDirectory(Path.Combine(Local(ArchiveDir()), "not_a_mod"))
        Directory.CreateDirectory(Path.Combine(Local(ModsDir()), "mods_any"))
        Refresh()
        Dim archive = Items(Main.ListBox_MapsArchivieFolders)
        Assert.Contains("zm_refresh", archive)
        Assert.DoesNotContain("not_a_mod", archive)
        Assert.Equal("Tot: " & archive.Length, UI(Function() Main.Label_Num_Archivied_Mods.Text))
        Assert.Contains("mods_any", Items(Main.ListBox_CodModsFolders))
        ' a missing archive folder lists nothing, and the next refresh runs again
        Dim archiveFolder As String = UI(Function() Main.TextBox_MapsArchivie_Folder.Text)
        ' Pointing the archive box at a folder that does not exist gives "Tot: 0" without blocking
        ' later scans. After the folder is restored, the next refresh lists zm_refresh again.
        UI(Sub() Main.TextBox_MapsArchivie_Folder.Text = archiveFolder & "missing\")
        Refresh()
        Assert.Equal("Tot: 0", UI(Function() Main.Label_Num_Archivied_Mods.Text))
        UI(Sub() Main.TextBox_MapsArchivie_Folder.Text = archiveFolder)
        Refresh()
        Assert.Contains("zm_refresh", Items(Main.ListBox_MapsArchivieFolders))

        MakeMod(ModsDir(), "zm_menu_refresh")
        ' The menu item starts the same scan as the button, and the mods count label follows the
        ' mods list.
        UI(Sub() Main.ScansionaCartelleEAggiornaListeToolStripMenuItem.PerformClick())
        Settle()
        Assert.Contains("zm_menu_refresh", Items(Main.ListBox_CodModsFolders))
        Assert.Equal("Tot: " & Items(Main.ListBox_CodModsFolders).Length, UI(Function() Main.Label_Num_Cod_Mods.Text))
    End Sub

    ''' <summary>A5: copy and back up one mod, the "all selected" versions, and Cancel.</summary>
    <Fact>
    Public Sub ModsAreCopiedBothWaysWithProgressAndCancel()
        ' Button_CopyMod copies the selected archive mod into the mods folder, and
        ' Button_Backup_Mod copies the selected mods-folder mod into the archive. mod.ff appearing
        ' in each target shows the files arrived.
        MakeMod(ArchiveDir(), "zm_copy1")
        MakeMod(ArchiveDir(), "zm_copy2")
        MakeMod(ModsDir(), "zm_back1")
        Refresh()
        SelectOnly(Main.ListBox_MapsArchivieFolders, "zm_copy1")
        UI(Sub() Main.Button_CopyMod.PerformClick())
        Assert.True(File.Exists(Path.Combine(Local(ModsDir()), "zm_copy1", "mod.ff")))
        SelectOnly(Main.ListBox_CodModsFolders, "zm_back1")
        UI(Sub() Main.Button_Backup_Mod.PerformClick())
        Assert.True(File.Exists(Path.Combine(Local(ArchiveDir()), "zm_back1", "mod.ff")))

        Refresh()
        SelectOnly(Main.ListBox_MapsArchivieFolders, "zm_copy1", "zm_copy2")
        ' Installing several selected mods shows AlertForm while it works. The test waits for the
        ' form before settling, and then zm_copy2 must be in the mods folder.
        UI(Sub() Main.Button_Install_All_Mod.PerformClick())
        WaitFor(Function() MyProject.Forms.AlertForm.isVisible)
        Settle()
        Assert.True(Directory.Exists(Path.Combine(Local(ModsDir()), "zm_copy2")))
        ' a mod gone from the disk is reported, and the next one is still copied
        MakeMod(ArchiveDir(), "zm_copy_gone")
        MakeMod(ArchiveDir(), "zm_copy_next")
        Refresh()
        ' zm_copy_gone is deleted after the refresh, so it is still listed and selected. The copy
        ' must name it in a message and still copy zm_copy_next after it.
        Directory.Delete(Path.Combine(Local(ArchiveDir()), "zm_copy_gone"), True)
        SelectOnly(Main.ListBox_MapsArchivieFolders, "zm_copy_gone", "zm_copy_next")
        UI(Sub() Main.Button_Install_All_Mod.PerformClick())
        Settle()
        Assert.Contains(Dialogs, Function(d) d.Contains("zm_copy_gone"))
        Assert.True(Directory.Exists(Path.Combine(Local(ModsDir()), "zm_copy_next")))

        MakeMod(ModsDir(), "zm_back2")
        MakeMod(ModsDir(), "zm_back3")
        Refresh()
        SelectOnly(Main.ListBox_CodModsFolders, "zm_back2", "zm_back3")
        UI(Sub() Main.Button_Backup_All_Mod.PerformClick())
        ' Cancel is pressed on AlertForm right after the backup of two mods starts. zm_back3, the
        ' second one, must not reach the archive.
        UI(Sub() Hidden(MyProject.Forms.AlertForm, "buttonCancel_Click", Nothing, EventArgs.Empty))
        Settle()
        Assert.False(Directory.Exists(Path.Combine(Local(ArchiveDir()), "zm_back3")))
    End Sub

    ''' <summary>A6: delete from the archive (asks) and from the mods folder (Yes, No, Cancel).</summary>
    <Fact>
    Public Sub DeleteAsksAndKeepsWhatIsNotArchived()
        MakeMod(ArchiveDir(), "zm_del_a")
        MakeMod(ArchiveDir(), "zm_both")
        MakeMod(ModsDir(), "zm_both")
        MakeMod(ModsDir(), "zm_only_mods")
        Refresh()
        SelectOnly(Main.ListBox_MapsArchivieFolders, "zm_del_a")
        ' Deleting from the archive asks once. Cancel keeps the folder and OK removes it.
        Answer(DialogResult.Cancel)
        UI(Sub() Main.Button_Delete_ArchiviedMap.PerformClick())
        Assert.True(Directory.Exists(Path.Combine(Local(ArchiveDir()), "zm_del_a")))
        Answer(DialogResult.OK)
        UI(Sub() Main.Button_Delete_ArchiviedMap.PerformClick())
        Assert.False(Directory.Exists(Path.Combine(Local(ArchiveDir()), "zm_del_a")))

        Refresh()
        Dim both As String = Path.Combine(Local(ModsDir()), "zm_both")
        Dim only As String = Path.Combine(Local(ModsDir()), "zm_only_mods")
        SelectOnly(Main.ListBox_CodModsFolders, "zm_both", "zm_only_mods")
        ' Deleting from the mods folder with both maps selected: Cancel keeps both. Yes removes
        ' only zm_both, which also has an archived copy, and keeps zm_only_mods, which has none.
        Answer(DialogResult.Cancel)
        UI(Sub() Main.Button_Delete_CodMod.PerformClick())
        Assert.True(Directory.Exists(both) AndAlso Directory.Exists(only))
        Answer(DialogResult.Yes)
        UI(Sub() Main.Button_Delete_CodMod.PerformClick())
        Assert.False(Directory.Exists(both))
        Assert.True(Directory.Exists(only))
        Refresh()
        SelectOnly(Main.ListBox_CodModsFolders, "zm_only_mods")
        ' With zm_only_mods selected alone, the answer No removes its folder.
        Answer(DialogResult.No)
        UI(Sub() Main.Button_Delete_CodMod.PerformClick())
        Assert.False(Directory.Exists(only))
    End Sub

    ''' <summary>A7: a new mod from a folder or dropped on a list; a folder without .ff/.iwd is refused.</summary>
    <Fact>
    Public Sub NewModsAreInstalledFromAFolderOrADrop()
        ' Downloads under Home holds source folders that are in neither list.
        Dim source As String = Path.Combine(Home, "Downloads")
        Dim fromDialog As String = MakeMod(source, "zm_new_dialog")
        Choose(Main.FolderBrowserDialog1, fromDialog)
        UI(Sub() Main.Button_Archivie_Install_Map.PerformClick())
        Assert.True(File.Exists(Path.Combine(Local(ArchiveDir()), "zm_new_dialog", "mod.ff")))

        Dim dropped As String = MakeMod(source, "zm_new_drop")
        ' The drop hands the mods list a FileDrop DataObject with one folder path, and that folder
        ' is installed into the mods folder.
        Dim data As New DataObject(DataFormats.FileDrop, New String() {dropped})
        UI(Sub() Hidden(Main.ListBox_CodModsFolders, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Assert.True(File.Exists(Path.Combine(Local(ModsDir()), "zm_new_drop", "mod.ff")))

        ' An empty folder has no .ff or .iwd file. Installing it is refused with an "is not a mod"
        ' message, and no folder is created.
        Dim empty As String = Path.Combine(source, "empty_folder")
        Directory.CreateDirectory(empty)
        Choose(Main.FolderBrowserDialog1, empty)
        UI(Sub() Main.Button_CodMods_Install_Map.PerformClick())
        Assert.Contains("is not a mod", Dialogs.Last())
        Assert.False(Directory.Exists(Path.Combine(Local(ModsDir()), "empty_folder")))
    End Sub

    ''' <summary>A8: running a mod writes cod.bat, starts it, counts the visit and tells the chat.</summary>
    <Fact>
    Public Sub RunningAModWritesTheBatchAndCountsTheVisit()
        MakeMod(ArchiveDir(), "zm_run")
        ' Port 28961 and fullscreen checked are expected in cod.bat as "+set net_port 28961" and
        ' "+set r_fullscreen 1".
        UI(Sub()
               Main.TextBox_Cod_Folder.Text = Game & "codwaw.exe"
               Main.TextBox_Cod_Port.Text = "28961"
               Main.CheckBox_Fullscreen.Checked = True
           End Sub)
        Refresh()
        ' the maps window scans the map into the database
        UI(Sub() Main.Button_Mod_List.PerformClick())
        ' The maps window refresh stores zm_run in the database. Db_GetDatiMod needs that row
        ' before the visite count can be read.
        UI(Sub() ModList.Button_Refresh_List.PerformClick())
        Settle()
        SelectOnly(Main.ListBox_MapsArchivieFolders, "zm_run")
        Dim before As Integer = DatabaseTools.Db_GetDatiMod("zm_run").visite
        ' With Cancel to the run question, nothing is counted. With OK, cod.bat is written to copy
        ' the archived mod into the mods folder, start codwaw.exe with fs_game mods/zm_run,
        ' contain an RmDir of that copy and log a MAP line to mod_usage_log.txt.
        Answer(DialogResult.Cancel)
        UI(Sub() Main.Button_RunFromArchivie.PerformClick())
        Assert.Equal(before, DatabaseTools.Db_GetDatiMod("zm_run").visite)

        Answer(DialogResult.OK)
        UI(Sub() Main.Button_RunFromArchivie.PerformClick())
        Dim bat As String = File.ReadAllText(Docs & "cod.bat")
        Assert.Contains("xcopy """ & ArchiveDir() & "zm_run\*"" """ & ModsDir() & "zm_run"" /e /Y", bat)
        Assert.Contains("""codwaw.exe"" +set net_port 28961 +set fs_game ""mods/zm_run"" +set r_fullscreen 1", bat)
        Assert.Contains("RmDir """ & ModsDir() & "zm_run"" /s /q", bat)
        Assert.Contains("MAP zm_run >> mod_usage_log.txt", bat)
        ' The visit is counted both in the database and in the visits cell of the open grid, and
        ' the chat message names the map being played.
        Assert.Equal(before + 1, DatabaseTools.Db_GetDatiMod("zm_run").visite)
        Assert.Equal(before + 1, UI(Function() ModList.DataGridView_Maps.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("map").Value) = "zm_run").Cells("visits").Value))
        Assert.Equal("IS PLAYING *** [zm_run]", Main.CurrentMessage)
        Settle()

        ' The multiplayer and single-player buttons write cod.bat with their own exe and the same
        ' port and fullscreen options, with no fs_game between them.
        Answer(DialogResult.OK)
        UI(Sub() Main.Button_startCodMp.PerformClick())
        Assert.Contains("""CoDWaWmp.exe"" +set net_port 28961 +set r_fullscreen 1", File.ReadAllText(Docs & "cod.bat"))
        Settle()
        UI(Sub() Main.Button_startCodSp.PerformClick())
        Assert.Contains("""codwaw.exe"" +set net_port 28961 +set r_fullscreen 1", File.ReadAllText(Docs & "cod.bat"))
        Settle()
    End Sub

    ''' <summary>A9: folders and the usage log open in the shell; licence, help and news in the viewer.</summary>
    <Fact>
    Public Sub FoldersLogAndDocumentsAreOpened()
        UI(Sub()
               Main.Button_MapsArchivie_Folder_Explore.PerformClick()
               Main.Button_CodMods_Folder_Explore.PerformClick()
               Main.Button_Show_Mods_Usage_Log_File.PerformClick()
           End Sub)
        ' The expected shell lines are explorer for each folder without its final "\" and notepad
        ' for the usage log in the archive folder. OpenedLines is polled until all three appear.
        Dim expected = {"explorer.exe " & ArchiveDir().TrimEnd("\"c), "explorer.exe " & ModsDir().TrimEnd("\"c), "notepad.exe " & ArchiveDir() & "mod_usage_log.txt"}
        WaitFor(Function() expected.All(Function(line) OpenedLines().Contains(line)))
        ' Each menu item must show the Notepad form. The licence item comes last, so its text is
        ' what remains in the box.
        For Each item In {Main.ViewHelpToolStripMenuItem, Main.ViewUpdateNotesToolStripMenuItem, Main.ViewLicenseToolStripMenuItem}
            UI(Sub() item.PerformClick())
            Assert.True(UI(Function() Notepad.Visible))
        Next
        Assert.Contains("Licence", UI(Function() Notepad.RichTextBox_Message.Text))
        UI(Sub() Notepad.Button_Close.PerformClick())
    End Sub

    ''' <summary>A10: Italian, chosen with the keyboard, changes the window's texts and the documents and is kept on close.</summary>
    <Fact>
    Public Sub ItalianChangesTextsAndDocuments()
        Settle()
        ClickAndType(Main.ComboBox_Language, "Down", "Return")
        ' Finally sets index 0 back even when an assertion fails, so later tests see the English
        ' texts checked after it.
        Try
            WaitFor(Function() Main.GroupBox3.Text = "Archivio mappe")
            Assert.Equal("Elimina", UI(Function() Main.Button_Delete_CodMod.Text))
            UI(Sub() Main.OpenLicenseFile())
            Assert.Contains("Licenza", UI(Function() Notepad.RichTextBox_Message.Text))
            UI(Sub() Hidden(Main, "OnClosing", New ComponentModel.CancelEventArgs()))
            Assert.Equal("1", File.ReadAllLines(Docs & "settings.ini")(5))
        Finally
            UI(Sub() Main.ComboBox_Language.SelectedIndex = 0)
            Settle()
        End Try
        Assert.Equal("Maps archive", UI(Function() Main.GroupBox3.Text))
    End Sub

    ''' <summary>A11: hover tips on the status line; a more important message is not replaced.</summary>
    <Fact>
    Public Sub StatusLineShowsTipsByPriority()
        Settle()
        ' Entering the button shows its tip, and leaving restores "Ready". A menu item's enter and
        ' leave in one go also end on "Ready".
        UI(Sub() Hidden(Main.Button_Refresh, "OnMouseEnter", EventArgs.Empty))
        Assert.Equal("Scan the folders and refresh the lists", UI(Function() Main.Label_Status.Text))
        UI(Sub() Hidden(Main.Button_Refresh, "OnMouseLeave", EventArgs.Empty))
        Assert.Equal("Ready", UI(Function() Main.Label_Status.Text))
        UI(Sub()
               Hidden(Main.ScansionaCartelleEAggiornaListeToolStripMenuItem, "OnMouseEnter", EventArgs.Empty)
               Hidden(Main.ScansionaCartelleEAggiornaListeToolStripMenuItem, "OnMouseLeave", EventArgs.Empty)
           End Sub)
        Assert.Equal("Ready", UI(Function() Main.Label_Status.Text))
        ' Cancel to the map list question gives the tips back
        Answer(DialogResult.Cancel)
        ' DownloadMapLink asks a question. After Cancel, hovering must show tips again.
        UI(Sub() Main.DownloadMapLink())
        Settle()
        UI(Sub() Hidden(Main.Button_Refresh, "OnMouseEnter", EventArgs.Empty))
        Assert.Equal("Scan the folders and refresh the lists", UI(Function() Main.Label_Status.Text))
        ' A message set with priority 2 is not replaced by a hover tip. Setting "Ready" with -1
        ' lets tips show again, as the port box's tip proves.
        UI(Sub()
               Main.SetStatusLabel("Downloading", 2)
               Hidden(Main.Button_Refresh, "OnMouseEnter", EventArgs.Empty)
           End Sub)
        Assert.Equal("Downloading", UI(Function() Main.Label_Status.Text))
        UI(Sub() Main.SetStatusLabel("Ready", -1))
        UI(Sub() Hidden(Main.TextBox_Cod_Port, "OnMouseEnter", EventArgs.Empty))
        Assert.Equal("Network port of the game", UI(Function() Main.Label_Status.Text))
    End Sub

End Class
