Imports System.IO
Imports System.IO.Path
Imports System.Net.Mail
Imports System.Diagnostics
Imports System.Data.SqlClient
Imports System.String
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Security.Principal


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Function "
    ''' <summary>
    ''' The IsScanning guard stops a second scan from starting while one is running. The flag goes
    ''' back to False only after both lists are filled and the alert is hidden.
    ''' </summary>
    Private Async Function _PopulateListBoxes() As Task
        If IsScanning Then Exit Function
        IsScanning = True

        Dim totFolders As Integer = 0
        Try
            ' The progress maximum is the number of subfolders in both folders. For example, 12
            ' archived and 8 installed give 20. If either folder cannot be listed, the whole sum
            ' throws, so totFolders stays 0.
            totFolders = My.Computer.FileSystem.GetDirectories(TextBox_MapsArchivie_Folder.Text).Count + My.Computer.FileSystem.GetDirectories(TextBox_CodMods_Folder.Text).Count
        Catch ex As Exception
            LogWriter.WriteDebug("_PopulateListBoxes(), ERROR: " & ex.Message)
        End Try
        AlertForm.setTitle(My.Resources.strings.ArchivingMods)
        AlertForm.setMaxValue(totFolders)
        AlertForm.enableCancelButton(False)
        AlertForm.ShowMe()
        ' The short await lets the message loop paint the alert before the synchronous folder
        ' scans below run on the UI thread.
        Await Task.Delay(1)

        ListBox_MapsArchivieFolders.Items.Clear()
        Try
            For Each folder As String In My.Computer.FileSystem.GetDirectories(TextBox_MapsArchivie_Folder.Text)
                ' Archive subfolders rejected by CheckIsValidModFolder are not listed but still
                ' advance the progress bar, so the bar can reach its maximum with fewer items
                ' shown.
                Dim isValidFolder As Boolean = SharedFunctions.CheckIsValidModFolder(folder)
                If isValidFolder Then ListBox_MapsArchivieFolders.Items.Add(SharedFunctions.GetFileNameFromPath(folder))
                AlertForm.incrementValue(1)
                If AlertForm.isCancelOperation() Then Exit For
            Next
        Catch ex As Exception
            LogWriter.WriteDebug("_PopulateListBoxes(EXTERNAL TRY), ERROR: " & ex.Message)
        End Try

        ' Sorted is switched on after filling, so the items are sorted and index 0 selects the
        ' alphabetically first folder.
        ListBox_MapsArchivieFolders.Sorted = True
        If ListBox_MapsArchivieFolders.Items.Count > 0 Then
            ListBox_MapsArchivieFolders.SelectedIndex = 0
            Label_Num_Archivied_Mods.Text = "Tot: " & ListBox_MapsArchivieFolders.Items.Count
        Else
            Label_Num_Archivied_Mods.Text = "Tot: 0"
        End If

        ListBox_CodModsFolders.Items.Clear()
        Try
            ' Every installed folder is listed here, with no validity check.
            For Each folder As String In My.Computer.FileSystem.GetDirectories(TextBox_CodMods_Folder.Text)
                ListBox_CodModsFolders.Items.Add(SharedFunctions.GetFileNameFromPath(folder))
                AlertForm.incrementValue(1)
                If AlertForm.isCancelOperation() Then Exit For
            Next
        Catch ex As Exception
            LogWriter.WriteDebug("_PopulateListBoxes(), ERROR: " & ex.Message)
        End Try

        ListBox_CodModsFolders.Sorted = True
        If ListBox_CodModsFolders.Items.Count > 0 Then
            ListBox_CodModsFolders.SelectedIndex = 0
            Label_Num_Cod_Mods.Text = "Tot: " & ListBox_CodModsFolders.Items.Count
        Else
            Label_Num_Cod_Mods.Text = "Tot: 0"
        End If

        ' IsScanning is cleared before the update check and the message box, so a refresh
        ' requested during them is not skipped by the guard at the top.
        AlertForm.HideMe()
        IsScanning = False

        ' When CheckUpdates is set, the update check runs in place of the database reminder.
        ' Otherwise the reminder appears after every rescan.
        If CheckUpdates Then
            CheckForUpdates()
            Exit Function
        End If

        MessageBox.Show(My.Resources.strings.Tip_Remember_to_update_database)
    End Function

    ''' <summary>
    ''' This copies each selected installed mod folder into the archive folder under the same name.
    ''' Paths are built by plain concatenation, so both folder text boxes must end with a separator:
    ''' "C:\mods\" plus item "abc" gives "C:\mods\abc".
    ''' </summary>
    Private Async Function BackupAllMods() As Task
        ' The guard tests all items, not the selection. With items but none selected, totItems is
        ' -1 and the loop never runs, though the alert is shown and hidden.
        If ListBox_CodModsFolders.Items.Count > 0 Then
            AlertForm.setTitle(My.Resources.strings.ArchivingMods)
            Dim totItems As Integer = ListBox_CodModsFolders.SelectedItems.Count - 1
            AlertForm.setMaxValue(totItems)
            AlertForm.enableCancelButton(True)
            AlertForm.ShowMe()

            For i As Integer = 0 To totItems
                ' The awaited pause yields to the UI so the progress bar and cancel button respond
                ' between copies; each copy itself blocks.
                Await Task.Delay(250)
                If AlertForm.isCancelOperation() Then Exit For
                AlertForm.incrementValue(1)
                AlertForm.setInfoMessage(ListBox_CodModsFolders.SelectedItems(i).ToString())
                Try
                    ' True overwrites files already in the destination. A failed copy is logged
                    ' and shown, and the loop continues with the next folder.
                    My.Computer.FileSystem.CopyDirectory(TextBox_CodMods_Folder.Text & ListBox_CodModsFolders.SelectedItems(i).ToString(), TextBox_MapsArchivie_Folder.Text & ListBox_CodModsFolders.SelectedItems(i).ToString(), True)
                Catch ex As Exception
                    LogWriter.WriteDebug("CopyDirectory(), ERROR: " & ex.Message)
                    MsgBox(ex.Message)
                End Try
            Next

            PopulateListBoxes()
            AlertForm.HideMe()
        End If
    End Function

    ''' <summary>
    ''' This mirrors BackupAllMods in the other direction, copying selected archive folders into the
    ''' installed mods folder with the same name and path rules.
    ''' </summary>
    Private Async Function InstallAllMods() As Task
        If ListBox_MapsArchivieFolders.Items.Count > 0 Then
            AlertForm.setTitle(My.Resources.strings.InstallingMods)
            Dim totItems As Integer = ListBox_MapsArchivieFolders.SelectedItems.Count - 1
            AlertForm.setMaxValue(totItems)
            AlertForm.enableCancelButton(True)
            AlertForm.ShowMe()

            For i As Integer = 0 To totItems
                Await Task.Delay(250)
                If AlertForm.isCancelOperation() Then Exit For
                AlertForm.incrementValue(1)
                AlertForm.setInfoMessage(ListBox_MapsArchivieFolders.SelectedItems(i).ToString())
                Try
                    My.Computer.FileSystem.CopyDirectory(TextBox_MapsArchivie_Folder.Text & ListBox_MapsArchivieFolders.SelectedItems(i).ToString(), TextBox_CodMods_Folder.Text & ListBox_MapsArchivieFolders.SelectedItems(i).ToString(), True)
                Catch ex As Exception
                    LogWriter.WriteDebug("CopyDirectory(), ERROR: " & ex.Message)
                    MsgBox(ex.Message)
                End Try
            Next

            PopulateListBoxes()
            AlertForm.HideMe()
        End If
    End Function

    ''' <summary>
    ''' This sends one chat message as a GET query and ignores the reply body. Offline, it does
    ''' nothing. Any failure, including an unreachable server, is only logged.
    ''' </summary>
    Private Async Function HttpSendChatMessage(ByVal user As String, ByVal channel As String, ByVal message As String) As Task
        Try
            LogWriter.WriteDebug("HttpSendChatMessage()")
            If My.Computer.Network.IsAvailable = False Then

            Else
                ' UrlEncode keeps spaces and ampersands in the values from breaking the query. For
                ' example, "a b&c" is sent as "a+b%26c".
                Dim url = "https://www.modlauncher.example/Apps/CoDWaWModLauncher/chat/chat.asp?u=" & System.Net.WebUtility.UrlEncode(user) & "&c=" & System.Net.WebUtility.UrlEncode(channel) & "&m=" & System.Net.WebUtility.UrlEncode(message)

                Dim client As New System.Net.WebClient
                ' Opening the response stream issues the request. The stream is closed after a
                ' short pause without being read.
                Dim reader As StreamReader = New StreamReader(client.OpenRead(url))
                Await Task.Delay(50)
                reader.Close()
            End If
        Catch E As Exception
            LogWriter.WriteDebug("HttpSendChatMessage(), ERROR: " & E.Message)
        End Try
    End Function

    ''' <summary>
    ''' The plain buttons copy only the rows already selected. The All variants below select every
    ''' row first.
    ''' </summary>
    Private Async Sub Button_Archivie_Map_Click(sender As Object, e As EventArgs)
        Await BackupAllMods()
    End Sub

    Private Async Sub Button_Install_Maps_Click(sender As Object, e As EventArgs)
        Await InstallAllMods()
    End Sub

    ''' <summary>
    ''' Selecting every row makes BackupAllMods, which reads only SelectedItems, copy the whole
    ''' list. This depends on the list box allowing multiple selection.
    ''' </summary>
    Private Async Sub Button_Archivie_All_Click(sender As Object, e As EventArgs)
        For i As Integer = 0 To ListBox_CodModsFolders.Items.Count - 1
            ListBox_CodModsFolders.SetSelected(i, True)
        Next
        Await BackupAllMods()
    End Sub

    Private Async Sub Button_Install_All_Click(sender As Object, e As EventArgs)
        For i As Integer = 0 To ListBox_MapsArchivieFolders.Items.Count - 1
            ListBox_MapsArchivieFolders.SetSelected(i, True)
        Next
        Await InstallAllMods()
    End Sub

    ''' <summary>
    ''' The timer is a one-shot dispatcher. It disables itself first so each request runs once, then
    ''' runs the routine chosen by Exec_Routine. Callers must set Exec_Routine and any inputs it
    ''' uses, such as ChatUser, modToDownload or Exec_Param_01, before enabling the timer.
    ''' </summary>
    Private Async Sub Timer_Exec_Routine_Tick(sender As Object, e As EventArgs) Handles Timer_Exec_Routine.Tick
        Timer_Exec_Routine.Enabled = False

        Select Case Exec_Routine
            Case Exec_PopulateListBoxes
                Await _PopulateListBoxes()
            ' Exec_CopyMod is matched but runs nothing.
            Case Exec_CopyMod
            Case Exec_CheckForUpdates
                Await _CheckForUpdates()
            Case Exec_SendChatMessage
                Await HttpSendChatMessage(ChatUser, ChatChannel, CurrentMessage)
            Case Exec_downloadMod
                ' True makes _DownloadMod request a list refresh once the top-level download
                ' finishes.
                Await _DownloadMod(modToDownload, True)
            Case Exec_CheckForMotd
                Await _CheckForMotd()
            Case Exec_CheckForMapLink
                Await _CheckForMapLink(Exec_Param_01)
            Case Exec_DownloadMapLink
                Await _DownloadMapLink()
        End Select

    End Sub

    ''' <summary>
    ''' The first line of the version file is the server version and the second is the news text. An
    ''' update is offered when the version differs from AppVersion. The news file is shown at most
    ''' once per update.
    ''' </summary>
    Private Async Function _CheckForUpdates() As Task
        Try
            'Verifica aggiornamenti solo se connessi all'internet 
            If My.Computer.Network.IsAvailable = False Then
                ' Offline, CheckUpdates is cleared and LoadLastModules is called here, because
                ' Exit Function skips the news and module steps at the end.
                CheckUpdates = False
                SetStatusLabel(My.Resources.strings.Form1_DefaultStatusText, -1)
                Cursor = Cursors.Arrow
                LoadLastModules()
                Exit Function
            End If

            Dim version_url As String = "https://www.modlauncher.example/Apps/CoDWaWModLauncher/update/version.txt"
            Dim webClient As New System.Net.WebClient()

            Dim reader As StreamReader = New StreamReader(webClient.OpenRead(version_url))
            ' If the file has only one line, ReadLine returns Nothing and versionNews is empty in
            ' the log and the prompt.
            Dim version As String = reader.ReadLine()
            Dim versionNews As String = reader.ReadLine()
            reader.Close()

            LogWriter.WriteDebug("_CheckForUpdates() version=" & version & " versionNews=" & versionNews)
            Cursor = Cursors.Arrow
            SetStatusLabel(My.Resources.strings.Form1_DefaultStatusText, -1)

            ' This is plain string inequality, not a version comparison. Any difference, including
            ' an older server version such as "1.9" against "1.10", offers the update.
            If version <> AppVersion Then
                Label_Update.Visible = True
                If (MsgBox(My.Resources.strings.UpdateAvailable & vbCrLf & vbCrLf & My.Resources.strings.Version & " " & version & vbCrLf & My.Resources.strings.News & ": " & versionNews, vbOKCancel, My.Resources.strings.UpdateAvailableTitle) = vbOK) Then
                    If (MsgBox(My.Resources.strings.AntivirusAlert_Message, vbOKCancel, My.Resources.strings.AntivirusAlert_Title) = vbOK) Then
                        ' After the user accepts both prompts, the method returns here, skipping
                        ' the news display and LoadLastModules. UpdateApp may close the form.
                        Await UpdateApp()
                        CheckUpdates = False
                        Exit Function
                    End If
                End If
            End If

        Catch ex As Exception
            ' A failed check is only logged. The news and module loading below still run.
            LogWriter.WriteDebug("_CheckForUpdates(), ERROR: " & ex.Message)
            AlertForm.HideMe()
            SetStatusLabel(My.Resources.strings.Form1_DefaultStatusText, -1)
        End Try

        ' AppNewsShown is set to 1 and saved so the news opens once. UpdateApp resets it to 0, so
        ' the news shows again after an update.
        If AppNewsShown = 0 Then
            OpenNewsFile()
            AppNewsShown = 1
            Save_Settings()
        End If

        ' The flag is cleared before LoadLastModules, so modules load only once, on the first
        ' check that reaches this point.
        If CheckUpdates = True Then
            CheckUpdates = False
            LoadLastModules()
        End If

    End Function

    ''' <summary>
    ''' The file list is downloaded first, then each listed file goes into the documents update
    ''' folder. If all succeed, a batch file is written that copies the update folder over the
    ''' program folder and restarts the program. The batch runs elevated and the form closes.
    ''' </summary>
    Private Async Function UpdateApp() As Task
        Await Task.Delay(50)
        SetStatusLabel(My.Resources.strings.Downloading, 2)

        'post form
        AlertForm.setTitle(My.Resources.strings.Downloading)
        AlertForm.enableCancelButton(True)
        AlertForm.setInfoMessage("downloading file list")
        AlertForm.ShowMe()
        Dim fileList As New ArrayList
        Dim cancelDownload As Boolean = False

        LogWriter.WriteDebug("UpdateApp()")

        'recupero la lista dei files
        Dim s_filelist As StreamReader
        Try
            Dim uri_filelist As String = "https://www.modlauncher.example/Apps/CoDWaWModLauncher/update/filelist.txt" 'aggiornati al nuovo server
            Dim webClient = New System.Net.WebClient

            s_filelist = New StreamReader(webClient.OpenRead(uri_filelist))
            While (Not s_filelist.EndOfStream)
                fileList.Add(s_filelist.ReadLine)
            End While
            s_filelist.Close()
        Catch e As Exception
            LogWriter.WriteDebug("UpdateApp(), ERROR checking filelist.txt: " & e.Message)
            MsgBox(My.Resources.strings.UpdateError & ": " & e.Message)
            AlertForm.HideMe()
            Exit Function
        End Try

        AlertForm.setMaxValue(fileList.Count)

        ' Only the update folder and its it-IT subfolder are created here, and only when the
        ' update folder is missing.
        If My.Computer.FileSystem.DirectoryExists(SharedFunctions.docPath("update")) = False Then
            My.Computer.FileSystem.CreateDirectory(SharedFunctions.docPath("update"))
            My.Computer.FileSystem.CreateDirectory(SharedFunctions.docPath("update\it-IT"))
        End If

        'aggiorno i files
        For i As Integer = 0 To fileList.Count - 1
            Await Task.Delay(50)
            If AlertForm.isCancelOperation() Then
                cancelDownload = True
                Exit For
            End If

            AlertForm.setInfoMessage(fileList(i).ToString())
            Dim fileExtension As String = LCase(SharedFunctions.GetFileExtension(fileList(i).ToString()))
            Dim exeFileExtension As String = ""
            ' The extension test uses LCase, so case does not matter. exe and dll entries are
            ' requested with ".txt" appended but saved under their own name. For example,
            ' "bin/app.dll" is fetched as "bin/app.dll.txt" and saved as "update\bin\app.dll".
            If fileExtension = "exe" Or fileExtension = "dll" Then exeFileExtension = ".txt"

            Try
                ' The arguments mean no credentials, no progress dialog, a 3000 ms connection
                ' timeout, and overwrite. A single failed file ends the update before any batch
                ' file is written.
                My.Computer.Network.DownloadFile("https://www.modlauncher.example/Apps/CoDWaWModLauncher/update/" & fileList(i).ToString() & exeFileExtension, SharedFunctions.docPath("update\" & Strings.Replace(fileList(i).ToString(), "/", "\")), Nothing, Nothing, False, 3000, True)

            Catch exc As Exception
                LogWriter.WriteDebug("UpdateApp(), ERROR copying file " & fileList(i).ToString() & ": " & exc.Message)
                MsgBox(My.Resources.strings.UpdateError & ": " & exc.Message)
                AlertForm.HideMe()
                Exit Function
            End Try

            AlertForm.incrementValue(1)
        Next

        ' This runs after a cancel too, so the news is shown again on the next start.
        AppNewsShown = 0
        Save_Settings()

        SetStatusLabel(My.Resources.strings.Form1_DefaultStatusText, -1)

        ' The cancel flag is read again so a cancel pressed during the last download also counts.
        If AlertForm.isCancelOperation() Then cancelDownload = True

        If cancelDownload Then
            MsgBox(My.Resources.strings.UpdateCancelled)
            AlertForm.HideMe()
        Else

            ' The batch waits three seconds, then xcopies everything under the update folder over
            ' the program folder. /e includes subfolders and /Y overwrites without prompting. It
            ' then starts the program from its folder. The file is rewritten each time, not
            ' appended.
            Dim updateBat As String = vbCrLf & "@cls" & vbCrLf & "@echo off" & vbCrLf & "echo Please wait a few seconds" & vbCrLf & "timeout 3" & vbCrLf & "xcopy """ & SharedFunctions.docPath("update\*") & """ """ & SharedFunctions.appPath(".") & """ /e /Y" & vbCrLf & "start /D """ & (SharedFunctions.appPath("")) & """ CoDWaWModLauncher.exe" & vbCrLf
            My.Computer.FileSystem.WriteAllText(SharedFunctions.docPath("cod.bat"), updateBat, False)
            AlertForm.HideMe()

            If MsgBox(My.Resources.strings.DownloadFinished, vbOKCancel) = vbOK Then
                ' The form closes whether or not runAsAdmin reports success. On failure, a
                ' cancelled-operation message is shown first.
                If SharedFunctions.runAsAdmin(SharedFunctions.docPath("cod.bat")) = False Then MessageBox.Show(My.Resources.strings.T4M_error_operation_cancelled, My.Resources.strings.T4M_engine, MessageBoxButtons.OK)
                Me.Close()
            Else
                MsgBox(My.Resources.strings.UpdateCancelled)
            End If

        End If
    End Function


    ''' <summary>
    ''' This fetches the message of the day for the selected language and passes the whole text to
    ''' ShowMotd. Offline or on any error, it only resets the cursor and status label.
    ''' </summary>
    Private Async Function _CheckForMotd() As Task
        Await Task.Delay(50)

        Try
            'Verifica aggiornamenti solo se connessi all'internet 
            If My.Computer.Network.IsAvailable = False Then
                SetStatusLabel(My.Resources.strings.Form1_DefaultStatusText, -1)
                Cursor = Cursors.Arrow
                Exit Function
            End If

            ' The file name follows the selected language; if GetCultureString returns "it-IT",
            ' this is "motd-it-IT.txt". With no language selected, SelectedItem is Nothing and
            ' ToString throws into the Catch.
            Dim motd_url As String = "https://www.modlauncher.example/Apps/CoDWaWModLauncher/msg/motd-" & ResourceTools.GetCultureString(ComboBox_Language.SelectedItem.ToString()) & ".txt"
            Dim webClient As New System.Net.WebClient()

            Dim reader As StreamReader = New StreamReader(webClient.OpenRead(motd_url))
            Dim motd As String = reader.ReadToEnd()
            reader.Close()

            Cursor = Cursors.Arrow
            SetStatusLabel(My.Resources.strings.Form1_DefaultStatusText, -1)


            ShowMotd(motd)

        Catch ex As Exception
            LogWriter.WriteDebug("_CheckForModt(), ERROR: " & ex.Message)
            AlertForm.HideMe()
            Cursor = Cursors.Arrow
            SetStatusLabel(My.Resources.strings.Form1_DefaultStatusText, -1)
        End Try

    End Function

    ''' <summary>
    ''' Yes also writes each link into the database, No only builds the files, and Cancel stops. The
    ''' downloaded list is saved as text and rendered to an HTML page, which is then opened.
    ''' </summary>
    Private Async Function _DownloadMapLink() As Task
        Await Task.Delay(50)

        Dim answer As MsgBoxResult = MsgBox(My.Resources.strings.MapListDownload_confirm, vbYesNoCancel, "Map List Download")
        Dim updateDatabase As Boolean = False
        If answer = vbCancel Then
            FormModList.Cursor = Cursors.Arrow
            SetStatusLabel(My.Resources.strings.Form1_DefaultStatusText, -1)
            Exit Function
        End If
        If answer = vbYes Then updateDatabase = True

        FormModList.Cursor = Cursors.WaitCursor

        'scarico il file delle mappe disponibili
        Dim res As String = SharedFunctions.DownloadTextFIle("https://www.modlauncher.example/Apps/CoDWaWModLauncher/msg/map-links.txt")
        ' In VB, comparing a string to Nothing is also true for "", so an empty download is
        ' handled like a failed one.
        If res = Nothing Then
            FormModList.Cursor = Cursors.Arrow
        Else
            Dim outfile As String = SharedFunctions.docPath("map-links.txt")
            Try

                My.Computer.FileSystem.WriteAllText(outfile, res & vbCrLf, False)
                ' Lines are split on CRLF only. The header count is the number of pieces, which
                ' includes blank ones such as the piece after a final CRLF.
                Dim sArray() As String = Strings.Split(res, vbCrLf) 'crea una nuova variable di array
                Dim fileContents As String = SharedFunctions.html_getMapListHeader(My.Resources.strings.Html_DownloadedMapsList_title, "", sArray.Length)
                My.Computer.FileSystem.WriteAllText(outfile & ".html", fileContents & vbCrLf, False)

                For myCount As Integer = 0 To (sArray.Length - 1)
                    If sArray(myCount) <> "" Then
                        Dim testLine As String = sArray(myCount)
                        Dim MapLink As String = ""
                        Dim MapName As String = ""
                        fileContents = ""


                        ' A line is split at its first bar. For "mapA|dl/a", InStr gives 5,
                        ' MapName is "mapA" and MapLink is "dl/a". A line with no bar becomes a
                        ' name with an empty link.
                        Dim st As Integer = InStr(1, testLine, "|", vbTextCompare)
                        If (st > 0) Then
                            MapLink = testLine.Substring(st, testLine.Length - st)
                            MapName = testLine.Substring(0, st - 1)
                        Else
                            MapName = testLine
                        End If

                        ' The database is touched only when the user answered Yes and the line
                        ' carries a link.
                        If updateDatabase And MapLink.Length > 0 Then DatabaseTools.Db_UpdateDatiModLinkByName(MapName, MapLink)

                        ' Row numbers follow the line position, so skipped blank lines still use a
                        ' number.
                        Dim rowIndex As Integer = myCount + 1
                        fileContents = SharedFunctions.html_getMapListRow(rowIndex.ToString(), MapName, MapLink, "https://www.modlauncher.example/Apps/CoDWaWModLauncher/map_images/" & MapName & ".jpg")
                        My.Computer.FileSystem.WriteAllText(outfile & ".html", fileContents & vbCrLf, True)
                    End If
                Next

                'chiudo il file html
                fileContents = SharedFunctions.html_getMapListFooter()
                My.Computer.FileSystem.WriteAllText(outfile & ".html", fileContents & vbCrLf, True)
                FormModList.Cursor = Cursors.Arrow

                MsgBox(My.Resources.strings.MapListDownloaded)
                'apro il file html
                SharedFunctions.NavigateWebURL(outfile & ".html", "default")


            Catch e As Exception
                ' Any failure stops the remaining lines and is reported in a message box.
                MsgBox("_DownloadMapLink error" & e.Message, , "debug")
                FormModList.Cursor = Cursors.Arrow

            End Try

        End If

    End Function

    ''' <summary>
    ''' The first case-insensitive occurrence of mapName anywhere in the text is taken. The text
    ''' after the bar on that line is opened.
    ''' </summary>
    Private Async Function _CheckForMapLink(ByVal mapName As String) As Task
        Await Task.Delay(50)
        'scarico il file delle mappe disponibili
        Dim res As String = SharedFunctions.DownloadTextFIle("https://www.modlauncher.example/Apps/CoDWaWModLauncher/msg/map-links.txt")
        If res = Nothing Then

        Else
            ' For example, with text "abc|L1" CRLF "xyz|L2" and mapName "xyz", st is 9. link
            ' becomes "xyz|L2"; no CR follows, so the bar at 4 leaves "L2".
            Dim st As Integer = InStr(1, res, mapName, vbTextCompare)
            Dim link As String = ""

            If st > 0 Then
                link = res.Substring(st - 1)
                st = InStr(1, link, vbCr, vbBinaryCompare)
                If st > 0 Then link = link.Substring(0, st - 1)

                st = InStr(1, link, "|", vbTextCompare)
                If st > 0 Then link = link.Substring(st)
            End If


            ' st now holds the result of the bar search, so a matching line without a bar is
            ' reported as having no link.
            If st > 0 Then
                SharedFunctions.NavigateWebURL(link, "default")
            Else
                MsgBox(My.Resources.strings.NoMapLinkAvailable)
            End If

        End If

    End Function

    ''' <summary>
    ''' This lists a remote FTP folder and downloads its files into the archive folder under
    ''' modName. Subfolders are fetched by recursive calls that share the same alert form. The
    ''' result is True in every case.
    ''' </summary>
    Private Async Function _DownloadMod(ByVal modName As String, ByVal refreshList As Boolean) As Task(Of Boolean)
        Dim host As String = ftpHost
        Dim folder As String = ftpFolder & "/" & modName
        Dim userName As String = ftpUser
        Dim password As String = "FTP_PASSWORD_PREFIX" & ftpPw
        Dim targetFolder As String = TextBox_MapsArchivie_Folder.Text & modName

        ' Only the password is masked in this log entry.
        LogWriter.WriteDebug("GetFtpFile() " & vbCrLf & "folder=" & folder & vbCrLf & "userName=" & userName & vbCrLf & "password=********" & vbCrLf & "targetFolder=" & targetFolder & vbCrLf)

        AlertForm.setTitle(My.Resources.strings.DownloadMod_ask_title)
        AlertForm.setHeaderMessage(My.Resources.strings.DownloadMod_downloading & " " & modName)
        AlertForm.setMaxValue(10)
        AlertForm.enableCancelButton(True)
        AlertForm.ShowMe()
        Await Task.Delay(100)

        Try
            Dim request As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create(host & folder), System.Net.FtpWebRequest)
            request.Credentials = New System.Net.NetworkCredential(userName, password)
            ' NLST returns bare names, one per line, with no file or folder marker, which is why
            ' the dot test below decides the type.
            request.Method = "NLST"

            Dim response As System.Net.FtpWebResponse = CType(request.GetResponse(), System.Net.FtpWebResponse)
            Dim reader As StreamReader = New StreamReader(response.GetResponseStream())
            Dim files As New List(Of String)
            Dim line As String = reader.ReadLine()
            ' Reading stops at the first empty line as well as at the end of the stream.
            While Not String.IsNullOrEmpty(line)
                LogWriter.WriteDebug("GetFtpFile() ::: line=" & line)
                files.Add(line)
                line = reader.ReadLine()
            End While
            reader.Close()
            response.Close()

            ' In nested calls modName contains a forward slash, for example "m/sub". The target
            ' becomes the archive folder plus "m/sub", and Windows paths accept "/" as a
            ' separator.
            If Not My.Computer.FileSystem.DirectoryExists(targetFolder) Then My.Computer.FileSystem.CreateDirectory(targetFolder)

            Using client As New System.Net.WebClient()
                client.Credentials = New System.Net.NetworkCredential(userName, password)
                AlertForm.setMaxValue(files.Count)

                For i As Integer = 0 To files.Count - 1
                    AlertForm.incrementValue(1)
                    Await Task.Delay(100)
                    If AlertForm.isCancelOperation() Then Exit For

                    Dim localPath As String = targetFolder & "\" & files(i)
                    ' Names containing a dot are downloaded as files. All other names are treated
                    ' as subfolders.
                    If files(i).Contains(".") Then
                        Dim remotePath As String = host & folder & "/" & files(i)
                        AlertForm.setInfoMessage(My.Resources.strings.DownloadMod_downloadingFile & " " & (i + 1) & "/" & files.Count & ": " & files(i))
                        Await Task.Delay(100)
                        LogWriter.WriteDebug("   downloading file: " & remotePath & vbCrLf & "   ... to: " & localPath)
                        client.DownloadFile(remotePath, localPath)
                    Else
                        AlertForm.setInfoMessage(My.Resources.strings.DownloadMod_scanningFolder & " " & files(i))
                        Await Task.Delay(100)
                        ' False keeps the nested call from refreshing the lists. It also resets
                        ' the shared alert's maximum to the subfolder's count and hides the alert
                        ' when it ends.
                        Await _DownloadMod(modName & "/" & files(i), False)
                    End If
                Next
            End Using

        Catch ex As Exception
            LogWriter.WriteDebug("GetFtpFile(), ERROR: " & ex.Message)
            MessageBox.Show("Error downloading files: " & vbCrLf & ex.Message)
            ' After an error, the list refresh is skipped.
            refreshList = False
        End Try

        AlertForm.HideMe()
        If refreshList Then PopulateListBoxes()
        Return True
    End Function

    ''' <summary>
    ''' The menu items run the same routines as the buttons, with the All variants selecting every
    ''' row first.
    ''' </summary>
    Private Async Sub InstallToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Await InstallAllMods()
    End Sub

    Private Async Sub ArchivieToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Await BackupAllMods()
    End Sub

    Private Async Sub InstallAllToolStripMenuItem_Click(sender As Object, e As EventArgs)
        For i As Integer = 0 To ListBox_MapsArchivieFolders.Items.Count - 1
            ListBox_MapsArchivieFolders.SetSelected(i, True)
        Next
        Await InstallAllMods()
    End Sub

    Private Async Sub ArchivieAllToolStripMenuItem_Click(sender As Object, e As EventArgs)
        For i As Integer = 0 To ListBox_CodModsFolders.Items.Count - 1
            ListBox_CodModsFolders.SetSelected(i, True)
        Next
        Await BackupAllMods()
    End Sub


#End Region

End Class
