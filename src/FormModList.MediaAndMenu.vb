' Builds the exported map list, fetches or captures a picture for the current map, records and
' plays a per-map WAV clip, and wires the menu items, tips and map grid to the rest of
' FormModList. CurrentMod is the shared anchor: its nome, joined to the archive folder, names both
' the .jpg and the .wav file, so the picture and audio paths follow whichever map is selected at
' the time of the call. The grid handlers load that map through GetSelectedModData. The audio
' methods share the isPlaying and isRecording flags and an MCI device alias. RecMapAudio opens the
' alias and StopMapAudio saves it and then closes it.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Media
Imports System.Threading

Partial Public Class FormModList
    Inherits System.Windows.Forms.Form

#Region "Main screen"

    Private Sub Button_List_Map_Txt_MouseLeave(sender As Object, e As EventArgs) Handles Button_List_Map_Txt.MouseLeave
        ' Puts the status bar back to its default text once the pointer leaves, the same way the
        ' other tip handlers here clear their hover text.
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Public Sub CreateMapList()
        ' Returns before the cursor changes, so with no mods nothing is written and any earlier
        ' export stays as it was.
        If ModsArray.Count = 0 Then Exit Sub
        Cursor = Cursors.WaitCursor

        Dim txt_file As String = docPath("map-list.txt")
        Dim html_sendpl_file As String = docPath("sendlist.html")

        Dim fileDati As String = ""
        Dim mapstr As String
        Dim maps As String = ""
        Dim ris As String
        Dim r As Integer

        Dim modData As Statics.Dati_mods

        ' The page header embeds sendlist.html in an iframe. That file is only rewritten after the
        ' loop, before the page is opened, so the iframe shows the form for this run's list.
        ris = "<iframe name=""top"" id=""top"" width=""99%"" height=""240px"" frameborder=""0"" scrolling=""no"" src=""" & html_sendpl_file & """></iframe>"
        mapstr = html_getMapListHeader(My.Resources.Strings.Html_MapsList_title, ris, ModsArray.Count)

        ' Append is False here, so the HTML page from a previous run is truncated. Every later
        ' write to it appends.
        My.Computer.FileSystem.WriteAllText(txt_file & ".html", mapstr & vbNewLine, False)

        For r = 0 To ModsArray.Count - 1
            modData = ModsArray.Item(r)
            ' r is zero-based, so rows are numbered from 1. The Integer is converted to a String
            ' for the row label.
            Dim mapIndex As String = r + 1
            ' The folder text box value is joined to the map name with no separator, so it must
            ' already end with one for the image path to resolve.
            mapstr = html_getMapListRow(mapIndex, modData.nome, modData.link, Form1.TextBox_MapsArchivie_Folder.Text & modData.nome & ".jpg")

            ' maps is rebuilt on each pass to hold just this mod's line. fileDati keeps adding the
            ' lines so the submit form can carry the whole list.
            maps = modData.nome
            If modData.link <> "" Then
                maps &= "|" & modData.link
            End If
            maps &= vbNewLine
            fileDati &= maps

            ' The first row overwrites map-list.txt and later rows append, so the text file holds
            ' only this run's list.
            If r = 0 Then
                My.Computer.FileSystem.WriteAllText(txt_file, maps, False)
            Else
                My.Computer.FileSystem.WriteAllText(txt_file, maps, True)
            End If

            ' Each row is appended right away, between the header written above and the footer
            ' written after the loop, in ModsArray order.
            My.Computer.FileSystem.WriteAllText(txt_file & ".html", mapstr & vbNewLine, True)

        Next

        mapstr = html_getMapListFooter()
        My.Computer.FileSystem.WriteAllText(txt_file & ".html", mapstr & vbNewLine, True)

        ' fileDati is reused here. The gathered lines are escaped by parseStringForParameter into
        ' the hidden "content" field, so submitting the page posts the whole list.
        fileDati = html_getHead(My.Resources.Strings.Html_MapsList_title) &
                        "<h3>" & My.Resources.Strings.Html_SubmitMaps_title & "</h3>" &
                        "<form method=""post"" action=""https://www.caltevio.example/Apps/CoDWaWModLauncher/chat/getmaps.asp""><input type=""submit"" value=""" & My.Resources.Strings.Html_SubmitMaps_send & """ name=""submit"" >" &
                        " <input type=""hidden"" name=""content"" id=""content"" value=""" & parseStringForParameter(fileDati) & """ />" &
                        "<input type=""hidden"" name=""answer"" id=""answer"" value=""" & parseStringForParameter(My.Resources.Strings.Html_SubmitMaps_response) & """ />" &
                        "<p>" & My.Resources.Strings.Html_SubmitMaps_text & "</p></form></body></html>"

        My.Computer.FileSystem.WriteAllText(html_sendpl_file, fileDati & vbNewLine, False)
        ' Opens the finished HTML list, whose iframe then loads the form just written.
        NavigateWebURL(txt_file & ".html", "default")
        ' The cursor is set back to Arrow, not to whatever it was before the call.
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' While AlertForm is showing, focus is handed back to it and the refresh is skipped. Otherwise
    ''' AndAlso runs CheckIfNewMods only when CanAutoRefresh returns True, and the lists are rebuilt
    ''' only when both return True.
    ''' </summary>
    Private Sub FormModList_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If AlertForm.isVisible Then
            AlertForm.Activate()
            Exit Sub
        End If
        If CanAutoRefresh() AndAlso CheckIfNewMods() Then
            PopulateListBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Downloads &lt;nome&gt;.jpg from the launcher's web folder into the archive folder. The
    ''' database image field is updated only when SetModPictureBox reports success. With no network
    ''' the method returns silently, before any alert is shown.
    ''' </summary>
    Private Sub GetImageFromWeb()
        If Not My.Computer.Network.IsAvailable Then Exit Sub

        AlertForm.setTitle(My.Resources.Strings.Downloading)
        AlertForm.setHeaderMessage(CurrentMod.nome & ".jpg ....")
        ' Cancel is disabled because DownloadFile blocks this thread until it finishes or fails.
        AlertForm.enableCancelButton(False)
        AlertForm.ShowMe()

        Try
            ' No credentials, no download UI, a 3000 ms connection timeout and overwrite True, so
            ' an existing picture with the same name is replaced.
            My.Computer.Network.DownloadFile("https://www.caltevio.example/Apps/CoDWaWModLauncher/map_images/" & CurrentMod.nome & ".jpg", Form1.GetArchivieFolder & CurrentMod.nome & ".jpg", Nothing, Nothing, False, 3000, True)
            ' This is reached only if the download returned without an exception, so a failed
            ' fetch leaves immagine as it was.
            CurrentMod.immagine = CurrentMod.nome & ".jpg"

            If SetModPictureBox() Then
                DatabaseTools.Db_UpdateDatiModImage(CurrentMod.nome, CurrentMod.immagine)
            End If

        Catch ex As Exception
            LogWriter.WriteDebug("GetImageFromWeb(), ERROR looking file " & CurrentMod.nome & ".jpg: " & ex.Message)
            ' Every failure, including a timeout or a missing remote file, is logged and then
            ' shown to the user with its message.
            MsgBox(My.Resources.Strings.Error_ImageNotAvailableOnWeb & vbNewLine & "error: " & ex.Message)
        End Try

        ' HideMe sits outside the Try, so the alert closes on both success and failure.
        AlertForm.HideMe()
    End Sub

    ''' <summary>
    ''' After OK this only sets Exec_Routine to Exec_GetAllImagesFromWeb and starts
    ''' Timer_Exec_Routine; nothing is downloaded here. Cancel leaves both unchanged.
    ''' </summary>
    Public Sub GetAllImagesFromWeb()
        If (MsgBox(My.Resources.Strings.DownloadAllMapsImages, MsgBoxStyle.OkCancel, My.Resources.Strings.DownloadAllMapsImages_title) = MsgBoxResult.Ok) Then
            Exec_Routine = Exec_GetAllImagesFromWeb
            Timer_Exec_Routine.Enabled = True
            Timer_Exec_Routine.Start()
        End If
    End Sub

    Private Sub Label_Find_Image_Click(sender As Object, e As EventArgs) Handles Label_Find_Image.Click
        GetImageFromWeb()
    End Sub

    Private Sub Label_Map_Link_Open_Click(sender As Object, e As EventArgs) Handles Label_Map_Link_Open.Click
        ' Len returns 0 for empty or Nothing text, so nothing opens then. The label is also hidden
        ' unless SetOpenMapLinkButton accepted the text.
        If Len(TextBox_Map_Link.Text) > 0 Then NavigateWebURL(TextBox_Map_Link.Text, "default")
    End Sub

    Private Sub TextBox_Map_Link_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Map_Link.TextChanged
        ' Re-checks on every edit so the open label tracks the current text.
        SetOpenMapLinkButton()
    End Sub

    ''' <summary>
    ''' The open label is shown only while CheckHttpLinkString accepts the text.
    ''' </summary>
    Private Sub SetOpenMapLinkButton()
        If CheckHttpLinkString(TextBox_Map_Link.Text) Then
            Label_Map_Link_Open.Visible = True
        Else
            Label_Map_Link_Open.Visible = False
        End If
    End Sub

    Private Sub Button_Download_All_Screenshots_MouseEnter(sender As Object, e As EventArgs) Handles Button_Download_All_Screenshots.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_DownloadAllScreenshots, 0)
    End Sub

    Private Sub Button_Download_All_Screenshots_MouseLeave(sender As Object, e As EventArgs) Handles Button_Download_All_Screenshots.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub
#End Region

#Region "Audio Recorder"
    Private Sub Button_Rec_Audio_Click(sender As Object, e As EventArgs) Handles Button_Rec_Audio.Click
        RecMapAudio()
    End Sub

    Private Sub Button_Stop_Audio_Click(sender As Object, e As EventArgs) Handles Button_Stop_Audio.Click
        StopMapAudio()
    End Sub

    Private Sub Button_Play_Audio_Click(sender As Object, e As EventArgs) Handles Button_Play_Audio.Click
        PlayMapAudio()
    End Sub

    ''' <summary>
    ''' Any playback in progress is stopped first. That stop also resets the buttons and hides the
    ''' label, which is why the label is set after it. Playback then starts on the current map's
    ''' WAV.
    ''' </summary>
    Private Sub PlayMapAudio()
        If isPlaying Then StopMapAudio()

        isPlaying = True
        Label_Recording.Text = "Playing..."
        Label_Recording.Visible = True
        Button_Stop_Audio.Enabled = True

        ' Background mode returns at once, so isPlaying stays True until StopMapAudio clears it,
        ' even after the clip has ended.
        My.Computer.Audio.Play(GetMapAudioFileName, AudioPlayMode.Background)
    End Sub

    ''' <summary>
    ''' If a recording is already running, StopMapAudio first saves it to the current map's WAV
    ''' before a new one starts. Rec and Play are disabled so that only Stop can end this recording.
    ''' </summary>
    Private Sub RecMapAudio()
        Dim result As Integer

        If isPlaying Or isRecording Then StopMapAudio()
        isRecording = True

        Button_Rec_Audio.Enabled = False
        Button_Play_Audio.Enabled = False
        Button_Stop_Audio.Enabled = True

        ' Opens a new waveaudio device under the alias recsound, which StopMapAudio later saves
        ' and closes. The MCI result codes are stored but not checked.
        result = mciSendString("open new Type waveaudio Alias recsound", "", 0, 0)
        result = mciSendString("record recsound", "", 0, 0)

        Label_Recording.Text = "Recording..."
        Label_Recording.Visible = True
    End Sub

    ''' <summary>
    ''' The save target comes from GetMapAudioFileName at stop time. If another map is selected
    ''' while recording, the clip is saved under that map's name.
    ''' </summary>
    Private Sub StopMapAudio()
        Dim result As Integer

        If isRecording Then
            isRecording = False

            ' Chr(34) quotes the path so spaces in the folder or map name stay one MCI argument.
            ' Save must come before close, because the recording exists only in the open device
            ' until it is saved.
            result = mciSendString("save recsound " & Chr(34) & GetMapAudioFileName() & Chr(34), "", 0, 0)
            result = mciSendString("close recsound", "", 0, 0)
        End If

        isPlaying = False
        ' Stop is called even when nothing is playing, so this method also serves as a plain
        ' reset.
        My.Computer.Audio.Stop()

        ' Play is enabled only if the WAV now exists, so a clip that was just saved becomes
        ' playable at once.
        SetupAudioRecorderCommands()
    End Sub

    Private Sub SetupAudioRecorderCommands()
        Button_Rec_Audio.Enabled = True
        Button_Stop_Audio.Enabled = True
        Button_Play_Audio.Enabled = MapAudioExists()

        Label_Recording.Visible = False
    End Sub

    Private Function MapAudioExists() As Boolean
        Return My.Computer.FileSystem.FileExists(GetMapAudioFileName)
    End Function

    Private Function GetMapAudioFileName() As String
        ' The same base as the screenshot path, but ending in .wav. The archive folder is joined
        ' to the name with no separator added.
        Return Form1.GetArchivieFolder & CurrentMod.nome & ".wav"
    End Function
#End Region

    Private Sub CheckBox_Enable_Autoscan_MouseEnter(sender As Object, e As EventArgs) Handles CheckBox_Enable_Autoscan.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_Enable_Autoscan, 0)
    End Sub

    Private Sub CheckBox_Enable_Autoscan_MouseLeave(sender As Object, e As EventArgs) Handles CheckBox_Enable_Autoscan.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Private Sub CheckBox_Enable_Autoscan_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Enable_Autoscan.CheckedChanged
        ' This checkbox and the autoscan menu item both write Form1.AutoScanMaps. Neither handler
        ' updates the other control's check state.
        Form1.AutoScanMaps = CheckBox_Enable_Autoscan.Checked
    End Sub

    Private Sub Button_Random_Map_Click(sender As Object, e As EventArgs) Handles Button_Random_Map.Click
        SelectRandomMap()
    End Sub

    ''' <summary>
    ''' A ShotMethod of 0 captures the whole screen; any other value captures the foreground window.
    ''' Either way the image is written as &lt;archive folder&gt;&lt;nome&gt;.jpg, then the shot
    ''' sound plays and the map is pointed at the new image.
    ''' </summary>
    Private Sub MakeScreenshot()
        Dim ScreenCapture As New ScreenShot.ScreenCapture

        If Form1.ShotMethod = 0 Then
            ScreenCapture.CaptureScreenToFile(Form1.GetArchivieFolder & CurrentMod.nome & ".jpg", ImageFormat.Jpeg)
        Else
            ScreenCapture.CaptureForegroundWindowToFile(Form1.GetArchivieFolder & CurrentMod.nome & ".jpg", ImageFormat.Jpeg)
        End If
        Dim str As System.IO.Stream = My.Resources.shot
        Dim soundPlayer As New SoundPlayer(str)
        ' SoundPlayer.Play plays asynchronously, so the picture update below does not wait for the
        ' sound to finish.
        soundPlayer.Play()

        ' se è visibile la foto la aggiorniamo
        CurrentMod.immagine = CurrentMod.nome & ".jpg"
        ' The database keeps the new image name only when SetModPictureBox returns True.
        If SetModPictureBox() Then
            DatabaseTools.Db_UpdateDatiModImage(CurrentMod.nome, CurrentMod.immagine)
        End If
    End Sub

    Private Sub ComboBox_shot_method_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_shot_method.SelectedIndexChanged
        Form1.ShotMethod = ComboBox_shot_method.SelectedIndex
    End Sub

    Private Sub ComboBox_shot_hotkey_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_shot_hotkey.SelectedIndexChanged
        ' The new index is stored first, then the old hotkey is unregistered before the new one is
        ' registered, so only one shot hotkey is active at a time.
        Form1.ShotHotkey = ComboBox_shot_hotkey.SelectedIndex
        unregHotkey()
        regHotkey()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' hotkeys is indexed with the same value as the combo's SelectedIndex, so the array order
        ' must match the combo items.
        MsgBox(My.Resources.Strings.Tip_Shot_howTo_1 & " " & hotkeys(Form1.ShotHotkey) & " " & My.Resources.Strings.Tip_Shot_howTo_2, MsgBoxStyle.OkOnly, My.Resources.Strings.Tip_Shot_howTo_title)
    End Sub

    Private Sub CheckBox_order_by_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox_orderBy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_orderBy.SelectedIndexChanged

    End Sub

    Private Sub Button_Download_Map_Links_MouseEnter(sender As Object, e As EventArgs) Handles Button_Download_Map_links.MouseEnter

    End Sub

    Private Sub Button_Download_Map_links_Click(sender As Object, e As EventArgs) Handles Button_Download_Map_links.Click
        Form1.DownloadMapLink()
    End Sub

#Region "Menu"
    ''' <summary>
    ''' Returns the form's own ArrayList instance, so callers that change it change the list this
    ''' form exports.
    ''' </summary>
    Public Function getModsArray() As ArrayList
        Return ModsArray
    End Function

    Private Sub ScanMapsUpdateListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScanMapsUpdateListToolStripMenuItem.Click
        PopulateListBoxes()
    End Sub

    Private Sub RunSelectedMapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RunSelectedMapToolStripMenuItem.Click
        RunSelectedMod()
    End Sub

    Private Sub AutscanNewMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutscanNewMapsToolStripMenuItem.Click
        ' The menu item's checked state is copied into the same setting the autoscan checkbox
        ' writes.
        Form1.AutoScanMaps = AutscanNewMapsToolStripMenuItem.Checked
    End Sub

    Private Sub SaveCurrentMapDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveCurrentMapDataToolStripMenuItem.Click
        SetSelectedModData()
    End Sub

    Private Sub OpenDatabaseFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenDatabaseFolderToolStripMenuItem.Click
        OpenDatabaseFolder()
    End Sub

    Private Sub ShowMyFullMapsListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowMyFullMapsListToolStripMenuItem.Click
        CreateMapList()
    End Sub

    Private Sub Button_Download_All_Screenshots_Click(sender As Object, e As EventArgs) Handles Button_Download_All_Screenshots.Click
        GetAllImagesFromWeb()
    End Sub

    Private Sub DownloadOurMapListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadOurMapListToolStripMenuItem.Click
        Form1.DownloadMapLink()
    End Sub

    Private Sub DownloadMapsImagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadMapsImagesToolStripMenuItem.Click
        GetAllImagesFromWeb()
    End Sub

    Private Sub PlayedMapsListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlayedMapsListToolStripMenuItem.Click
        Form1.OpenModsUsageLogFile()
    End Sub

    Private Sub ScanMapsUpdateListToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles ScanMapsUpdateListToolStripMenuItem.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_RefreshList, 0)
    End Sub

    Private Sub ScanMapsUpdateListToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles ScanMapsUpdateListToolStripMenuItem.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Private Sub OpenDatabaseFolderToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles OpenDatabaseFolderToolStripMenuItem.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_OpenDbFolder, 0)
    End Sub

    Private Sub OpenDatabaseFolderToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles OpenDatabaseFolderToolStripMenuItem.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Private Sub ShowMyFullMapsListToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles ShowMyFullMapsListToolStripMenuItem.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_CreateMapList, 0)
    End Sub

    Private Sub ShowMyFullMapsListToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles ShowMyFullMapsListToolStripMenuItem.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Private Sub DownloadOurMapListToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles DownloadOurMapListToolStripMenuItem.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_DownloadMapLink, 0)
    End Sub

    Private Sub DownloadOurMapListToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles DownloadOurMapListToolStripMenuItem.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Private Sub DownloadMapsImagesToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles DownloadMapsImagesToolStripMenuItem.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_DownloadAllScreenshots, 0)
    End Sub

    Private Sub DownloadMapsImagesToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles DownloadMapsImagesToolStripMenuItem.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Private Sub CHATToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CHATToolStripMenuItem.Click
        ' Show alone does not bring an already open chat window forward, so Activate follows it.
        FormChat.Show()
        FormChat.Activate()
    End Sub

    Private Sub ViewLicenseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLicenseToolStripMenuItem.Click
        Form1.OpenLicenseFile()
    End Sub

    Private Sub ViewHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewHelpToolStripMenuItem.Click
        Form1.OpenHelpFile()
    End Sub

    Private Sub ViewUpdateNotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewUpdateNotesToolStripMenuItem.Click
        Form1.OpenNewsFile()
    End Sub

    Private Sub CoDWaWMLWebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CoDWaWMLWebsiteToolStripMenuItem.Click
        NavigateWebURL("https://www.caltevio.example/Apps/CoDWaWModLauncher/", "default")
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Form1.CheckForUpdates()
    End Sub
#End Region

    Private Sub CheckBox_favorite_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_favorite.CheckedChanged
        ' CheckedChanged also fires when code sets the box, so any programmatic change to it
        ' triggers a save as well.
        SetSelectedModData()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub DataGridView_Maps_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Maps.CellContentClick
        ' Passes an empty string rather than a row index, unlike CellClick and RowEnter, which
        ' pass e.RowIndex.
        Dim str = getModNameFromList("")

        GetSelectedModData(str)
    End Sub

    Private Sub DataGridView_Maps_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Maps.CellDoubleClick
        Dim str = getModNameFromList("")

        ' The row's data is loaded before RunSelectedMod is called, so the map that runs is the
        ' one that was double-clicked.
        GetSelectedModData(str)
        RunSelectedMod()
    End Sub

    Private Sub CheckBox_ShowMapName_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_ShowMapName.CheckedChanged
        ' Exactly one of the two columns is visible at a time. KeyPress still searches both, even
        ' the hidden one.
        DataGridView_Maps.Columns.Item("map").Visible = CheckBox_ShowMapName.Checked
        DataGridView_Maps.Columns.Item("title").Visible = Not CheckBox_ShowMapName.Checked
    End Sub

    Private Sub DataGridView_Maps_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView_Maps.KeyDown
        ' The index is stored on key down, before the grid moves the selection. SelectedRows(0)
        ' needs at least one selected row.
        If e.KeyCode = Keys.Enter Then EnterRowIndex = DataGridView_Maps.SelectedRows(0).Index
    End Sub

    Private Sub DataGridView_Maps_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView_Maps.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' The grid handles Enter on key down and moves the selection one row down (but not
            ' from the last row) before KeyPress fires, so the row kept on key down is the one
            ' chosen.
            DataGridView_Maps_SelectRowIndex(EnterRowIndex)
            ' Marking the Enter character as handled stops any further processing of it before the
            ' map runs.
            e.Handled = True
            RunSelectedMod()
        Else
            ' Jumps to the first row whose map name or title starts with the typed character. The
            ' map column is checked before the title within each row. StartsWith is
            ' case-sensitive, so typing "n" does not match "Nacht".
            Dim c = e.KeyChar.ToString
            For index = 0 To DataGridView_Maps.RowCount - 1
                If (DataGridView_Maps.Rows(index).Cells.Item("map").Value.ToString.StartsWith(c)) Then
                    DataGridView_Maps_SelectRowIndex(index)
                    Exit For
                End If
                If (DataGridView_Maps.Rows(index).Cells.Item("title").Value.ToString.StartsWith(c)) Then
                    DataGridView_Maps_SelectRowIndex(index)
                    Exit For
                End If
            Next
            ' Set even when no row matched, so a typed character never does anything else in the
            ' grid.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView_Maps_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Maps.CellClick
        ' The event names the clicked row; the selection may still be the row being left.
        If e.RowIndex < 0 Then Exit Sub
        Dim str = getModNameFromList(e.RowIndex)
        GetSelectedModData(str)
    End Sub

    Private Sub DataGridView_Maps_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Maps.RowEnter
        ' Returns at once when the grid has no rows. Any exception from reading the row or loading
        ' its data is swallowed, so entering a row never raises.
        If (DataGridView_Maps.RowCount = 0) Then Exit Sub
        Try
            Dim str = getModNameFromList(e.RowIndex)

            GetSelectedModData(str)
        Catch ex As Exception

        End Try

    End Sub

End Class
