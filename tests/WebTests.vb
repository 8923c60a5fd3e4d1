''' <summary>Jobs E1 to E6, M9 (the picture from the site) and M10, against the site and FTP stand-ins.</summary>
<Collection("program")>
Public Class WebTests

    Private Function Settings() As String()
        Return File.ReadAllText(Docs & "settings.ini").Split({vbCrLf}, StringSplitOptions.None)
    End Function

    Private Sub SitePicture(map As String)
        ' A 64 by 48 JPEG is placed in the site's map_images folder under the map's name. Its
        ' width of 64 is checked later to prove this very file was loaded.
        Dim file As String = Path.Combine(SiteRoot, "Apps/CoDWaWModLauncher/map_images", map & ".jpg")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using b As New Bitmap(64, 48)
            b.Save(file, Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>E1: same version, no offer; a new one is offered and its files land in docPath\update; news once.</summary>
    <Fact>
    Public Sub UpdatesAreOfferedAndDownloaded()
        ' Settling first lets startup work finish. With the site still on the program's own
        ' version, the check leaves the update label hidden.
        Settle()
        UI(Sub() Main.CheckForUpdatesToolStripMenuItem.PerformClick())
        Settle()
        Assert.False(UI(Function() Main.Label_Update.Visible))

        ' Line one of version.txt holds the version and line two its notes. Each name in
        ' filelist.txt is fetched from the site with ".txt" added, except help.en.rtf. Each file
        ' is saved without that suffix, nested it-IT folder included.
        Site("update/version.txt", "1.1.0" & vbCrLf & "Faster maps window" & vbCrLf)
        Site("update/filelist.txt", "CoDWaWModLauncher.exe" & vbCrLf & "it-IT/CoDWaWModLauncher.resources.dll" & vbCrLf & "help.en.rtf" & vbCrLf)
        Site("update/CoDWaWModLauncher.exe.txt", "new exe")
        Site("update/it-IT/CoDWaWModLauncher.resources.dll.txt", "new resources")
        Site("update/help.en.rtf", "new help")
        Answer(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
        UI(Sub() Main.CheckForUpdatesToolStripMenuItem.PerformClick())
        Settle()
        Assert.True(UI(Function() Main.Label_Update.Visible))
        Assert.Contains(Dialogs, Function(d) d.Contains("version 1.1.0") AndAlso d.Contains("Faster maps window"))
        Assert.Equal("new exe", File.ReadAllText(Docs & "update/CoDWaWModLauncher.exe"))
        Assert.Equal("new resources", File.ReadAllText(Docs & "update/it-IT/CoDWaWModLauncher.resources.dll"))
        Assert.Equal("new help", File.ReadAllText(Docs & "update/help.en.rtf"))
        ' cod.bat must copy everything in the update folder, quoted, with xcopy.
        Assert.Contains("xcopy """ & Home & "\CoDWaW_MM\update\*""", File.ReadAllText(Docs & "cod.bat"))
        Assert.Contains("The update was cancelled.", Dialogs.Last())
        Assert.Equal("0", Settings()(6))

        Site("update/version.txt", "1.0.0" & vbCrLf & "First version" & vbCrLf)
        UI(Sub() Main.CheckForUpdatesToolStripMenuItem.PerformClick())
        Settle()
        Assert.True(UI(Function() Notepad.Visible))
        Assert.Equal("1", Settings()(6))
        UI(Sub() Notepad.Hide())
        UI(Sub() Main.CheckForUpdatesToolStripMenuItem.PerformClick())
        Settle()
        Assert.False(UI(Function() Notepad.Visible))
    End Sub

    ''' <summary>E2: the message of the day of the chosen culture runs on the ticker.</summary>
    <Fact>
    Public Sub MotdRunsOnTheTicker()
        ' The message file is named after the culture. Index 1 of the language box selects the one
        ' whose text is awaited here.
        Site("msg/motd-it-IT.txt", "Mappe della settimana")
        Settle()
        UI(Sub() Main.ComboBox_Language.SelectedIndex = 1)
        ' Finally restores the first language even when the wait fails, so later tests in the
        ' shared collection see the English message again.
        Try
            WaitFor(Function() Main.Label_motd.Text.StartsWith("Mappe della"))
        Finally
            UI(Sub() Main.ComboBox_Language.SelectedIndex = 0)
        End Try
        WaitFor(Function() Main.Label_motd.Text.StartsWith("Welcome"))
        Settle()
    End Sub

    ''' <summary>E3, E5: the site's map list as a file and a page, links into the database on Yes; a map's link.</summary>
    <Fact>
    Public Sub MapListAndLinksComeFromTheSite()
        ' Each line has the form name|link. zm_linked already has a record with an empty link,
        ' while zm_web_only has none.
        Site("msg/map-links.txt", "zm_linked|http://maps.example/zm_linked" & vbCrLf & "zm_web_only|http://maps.example/zm_web_only" & vbCrLf)
        UI(Sub() DatabaseTools.Db_SetDatiMod(New Dati_mods With {.nome = "zm_linked", .titolo = "", .mod_path = "x\", .ultima_visita = "20240101120000", .descrizione = "", .link = "", .immagine = ""}))
        Settle()
        ' With No, the list and its HTML table are still saved, but the record's link stays empty.
        ' The later Yes copies the site's link into the matching record.
        Answer(DialogResult.No)
        UI(Sub() Main.DownloadOurMapListToolStripMenuItem.PerformClick())
        Settle()
        Assert.Contains("zm_web_only|http://maps.example/zm_web_only", File.ReadAllText(Docs & "map-links.txt"))
        Assert.Contains("<td>zm_web_only</td>", File.ReadAllText(Docs & "map-links.txt.html"))
        Assert.Equal("", UI(Function() DatabaseTools.Db_GetDatiMod("zm_linked")).link)
        Answer(DialogResult.Yes)
        UI(Sub() Main.DownloadOurMapListToolStripMenuItem.PerformClick())
        Settle()
        Assert.Equal("http://maps.example/zm_linked", UI(Function() DatabaseTools.Db_GetDatiMod("zm_linked")).link)

        ' the last line's link opens whole: a program at its path, from this folder, stands for the
        ' browser
        Dim browser As String = Path.Combine(Environment.CurrentDirectory, "http:/maps.example/zm_web_only")
        Directory.CreateDirectory(Path.GetDirectoryName(browser))
        ' The script appends its own path, $0, to the Opened file. It must be made executable so
        ' that starting the link runs it.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$0"" >> """ & Opened & """" & vbLf)
        Process.Start("chmod", "+x """ & browser & """").WaitForExit()
        Try
            UI(Sub() Main.CheckForMapLink("zm_web_only"))
            WaitFor(Function() OpenedLines().Any(Function(l) l.EndsWith("/zm_web_only")))
        Finally
            ' Removing the whole "http:" folder leaves no stray program for later runs.
            Directory.Delete(Path.Combine(Environment.CurrentDirectory, "http:"), True)
        End Try
        ' A map with no line in the list ends in the "No download link" dialog.
        UI(Sub() Main.CheckForMapLink("zm_nowhere"))
        Settle()
        Assert.Contains("No download link", Dialogs.Last())
    End Sub

    ''' <summary>E4: user and channel are kept, a sent message shows once, a click on [map] starts it or offers it.</summary>
    <Fact>
    Public Sub ChatSendsShowsOnceAndOpensMaps()
        ' Chat is read once into a local, so every lambda below works on the same form instance.
        Dim chatForm = Chat
        Settle()
        UI(Sub()
               chatForm.Show()
               chatForm.TextBox_user.Text = ""
               chatForm.TextBox_channel.Text = "7"
               chatForm.TextBox_message.Text = "who plays [zm_chat_local]?"
               chatForm.Button_send.PerformClick()
           End Sub)
        Settle()
        Assert.Equal("anonymous", Main.ChatUser)
        UI(Sub() Main.Save_Settings())
        Assert.Equal("7", Settings()(9))
        WaitFor(Function() chatForm.RichTextBox_Chat.Text.Contains("anonymous: who plays [zm_chat_local]?"))
        ' After a six-second pause the sent message must still sit on exactly one line of the
        ' chat.
        Threading.Thread.Sleep(6000)
        Assert.Equal(1, UI(Function() chatForm.RichTextBox_Chat.Lines.Count(Function(l) l.Contains("who plays"))))

        ' With the map in the archive, a click on its name writes a cod.bat that starts it through
        ' fs_game.
        MakeMod(ArchiveDir(), "zm_chat_local")
        Answer(DialogResult.OK)
        ClickOn(chatForm, "zm_chat_local")
        Settle()
        Assert.Contains("fs_game ""mods/zm_chat_local""", File.ReadAllText(Docs & "cod.bat"))

        UI(Sub()
               chatForm.TextBox_message.Text = "or [zm_chat_far]"
               ' Enter, as character 13, sends the message just as the button does. OnKeyPress is
               ' a protected member of the control, so it is raised through Hidden.
               Hidden(chatForm.TextBox_message, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
           End Sub)
        WaitFor(Function() chatForm.RichTextBox_Chat.Text.Contains("[zm_chat_far]"))
        ' A map found nowhere locally opens the FTP login with its name in the header. Cancelling
        ' closes it for later tests.
        ClickOn(chatForm, "zm_chat_far")
        Settle()
        Assert.Contains("zm_chat_far", UI(Function() MyProject.Forms.FormFtpLogin.LabelHeader.Text))
        Assert.True(UI(Function() MyProject.Forms.FormFtpLogin.Visible))
        UI(Sub() MyProject.Forms.FormFtpLogin.ButtonCancel.PerformClick())
    End Sub

    Private Sub ClickOn(chatForm As FormChat, word As String)
        UI(Sub()
               ' The caret goes two characters into the last occurrence of the name, so the click
               ' handler sees a position inside it. LastIndexOf picks the newest message.
               chatForm.RichTextBox_Chat.SelectionStart = chatForm.RichTextBox_Chat.Text.LastIndexOf(word) + 2
               Hidden(chatForm.RichTextBox_Chat, "OnClick", EventArgs.Empty)
           End Sub)
    End Sub

    ''' <summary>E6: a map nobody has here is offered for the FTP download; the fields are required and kept.</summary>
    <Fact>
    Public Sub ModIsDownloadedByFtpIntoTheArchive()
        Dim remote As String = Path.Combine(FtpRoot, "maps", "zm_ftp")
        Directory.CreateDirectory(remote)
        File.WriteAllText(Path.Combine(remote, "mod.ff"), "fast file")
        File.WriteAllText(Path.Combine(remote, "z_sounds.iwd"), "sounds")
        Directory.CreateDirectory(Path.Combine(remote, "sound"))
        File.WriteAllText(Path.Combine(remote, "sound", "shot.wav"), "shot")
        Settle()
        Dim login = UI(Function() MyProject.Forms.FormFtpLogin)
        UI(Sub()
               login.setModName("zm_ftp")
               login.ShowMe()
               login.TextBoxHost.Text = "ftp://127.0.0.1:2121"
               login.TextBoxFolder.Text = "maps/"
               login.TextBoxUser.Text = "mapper"
               ' An empty password must keep the form open with its map name and show the fill-in
               ' message.
               login.TextBoxPw.Text = ""
               login.ButtonOk.PerformClick()
           End Sub)
        Assert.Contains("Please fill in host, folder, user and password.", Dialogs.Last())
        Assert.True(UI(Function() login.Visible))
        Assert.Contains("zm_ftp", UI(Function() login.LabelHeader.Text))
        UI(Sub()
               ' The password comes from the FTP_PASSWORD environment variable.
               login.TextBoxPw.Text = Environment.GetEnvironmentVariable("FTP_PASSWORD")
               login.ButtonOk.PerformClick()
           End Sub)
        Settle()
        ' The files land in the archive under the map's name, nested folder included, and the
        ' archive list gains the map.
        Assert.Equal("fast file", File.ReadAllText(Path.Combine(Local(ArchiveDir()), "zm_ftp", "mod.ff")))
        Assert.Equal("sounds", File.ReadAllText(Path.Combine(Local(ArchiveDir()), "zm_ftp", "z_sounds.iwd")))
        Assert.Equal("shot", File.ReadAllText(Path.Combine(Local(ArchiveDir()), "zm_ftp", "sound", "shot.wav")))
        Assert.Contains("zm_ftp", UI(Function() Main.ListBox_MapsArchivieFolders.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()))
        Dim lines = Settings()
        Assert.Equal({"ftp://127.0.0.1:2121/", "maps", "mapper"}, lines.Skip(12).Take(3))
    End Sub

    ''' <summary>M9, M10: a map's picture found on the site, and all pictures with their list.</summary>
    <Fact>
    Public Sub PicturesComeFromTheSite()
        ' At first only zm_webpic has a picture on the site.
        MakeMod(ArchiveDir(), "zm_webpic")
        MakeMod(ArchiveDir(), "zm_nopic")
        SitePicture("zm_webpic")
        Settle()
        UI(Sub() Main.Button_Mod_List.PerformClick())
        Settle()
        Dim m = ModList
        UI(Sub() m.Button_Refresh_List.PerformClick())
        Settle()
        UI(Sub() m.SelectThisMap("zm_webpic"))
        ' Clicking the label fetches the selected map's picture into the archive, stores its file
        ' name in the record and shows it. Without a site picture, a dialog says so instead.
        UI(Sub() Hidden(m.Label_Find_Image, "OnClick", EventArgs.Empty))
        Assert.True(File.Exists(Path.Combine(Local(ArchiveDir()), "zm_webpic.jpg")))
        Assert.Equal("zm_webpic.jpg", UI(Function() DatabaseTools.Db_GetDatiMod("zm_webpic")).immagine)
        Assert.Equal(64, UI(Function() m.PictureBox_MapImage.Image.Width))
        UI(Sub() m.SelectThisMap("zm_nopic"))
        UI(Sub() Hidden(m.Label_Find_Image, "OnClick", EventArgs.Empty))
        Assert.Contains("No picture of this map", Dialogs.Last())

        ' Deleting the local copy and adding a site picture for zm_nopic sets up the bulk download
        ' of both.
        File.Delete(Path.Combine(Local(ArchiveDir()), "zm_webpic.jpg"))
        SitePicture("zm_nopic")
        Answer(DialogResult.OK)
        ' The bulk download lists each fetched picture as "- name.jpg" in scrlist.txt and opens
        ' that file with notepad.exe, which the Opened file records. It also fills in the record
        ' of zm_nopic.
        UI(Sub() m.Button_Download_All_Screenshots.PerformClick())
        Settle()
        WaitFor(Function() OpenedLines().Contains("notepad.exe " & Home & "\CoDWaW_MM\scrlist.txt"))
        Dim list As String() = File.ReadAllLines(Docs & "scrlist.txt")
        Assert.Contains("- zm_webpic.jpg", list)
        Assert.Contains("- zm_nopic.jpg", list)
        Assert.True(File.Exists(Path.Combine(Local(ArchiveDir()), "zm_webpic.jpg")))
        Assert.Equal("zm_nopic.jpg", UI(Function() DatabaseTools.Db_GetDatiMod("zm_nopic")).immagine)
    End Sub

End Class
