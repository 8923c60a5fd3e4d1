' Runs the main window of a game mod manager: it keeps an archive folder and the game's mods
' folder in two lists, copies, installs and deletes mod folders between them, and launches the
' game through a generated cod.bat. Settings live in settings.ini in the doc path, one value per
' line, read by Load_Settings and written by Save_Settings in the same order. Scans, update and
' motd checks, chat sends and downloads are not run inline: each request stores a routine code in
' Exec_Routine and arms Timer_Exec_Routine. Status text goes through SetStatusLabel, whose
' priority rule decides which message stays visible.
Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.ComponentModel

''' <summary>
''' Folder paths in TextBox_CodMods_Folder and TextBox_MapsArchivie_Folder are used as ending in a
''' backslash, because mod names are appended to them directly. This is why the defaults,
''' ChooseCod_Folder and the LostFocus handlers all add one.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Routine codes stored in Exec_Routine by the request methods below. Each request sets its
    ''' code and restarts Timer_Exec_Routine at 250 ms instead of doing the work in the caller.
    ''' </summary>
    Private Const Exec_PopulateListBoxes As Integer = 1
    Private Const Exec_CopyMod As Integer = 2
    Private Const Exec_CheckForUpdates As Integer = 3
    Private Const Exec_SendChatMessage As Integer = 4
    Private Const Exec_downloadMod As Integer = 5
    Private Const Exec_CheckForMotd As Integer = 6
    Private Const Exec_CheckForMapLink As Integer = 7
    Private Const Exec_DownloadMapLink As Integer = 8
    ''' <summary>
    ''' Holds one pending routine code at a time, 0 meaning none. A second request made before the
    ''' timer acts replaces the first.
    ''' </summary>
    Private Exec_Routine As Integer = 0
    ''' <summary>
    ''' Extra argument for the pending routine. Only CheckForMapLink fills it, with the map name.
    ''' </summary>
    Private Exec_Param_01 As String = Nothing

    ''' <summary>
    ''' Text scrolled by Timer_motd_Tick and set through ShowMotd.
    ''' </summary>
    Dim motd_message As String

    Public AppVersion As String = "1.0.0"
    ''' <summary>
    ''' Stored as the seventh value of settings.ini and reset to 0 by LoadDefaultSettings.
    ''' </summary>
    Dim AppNewsShown As Integer = 0 ' last news shown value
    Dim CheckUpdates As Boolean = True

    Public CurrentMessage As String ' message from form_chat to send
    ''' <summary>
    ''' While True, PopulateListBoxes and DownloadMod return at once without queuing anything.
    ''' </summary>
    Private IsScanning As Boolean = False ' Are we already scanning directories?
    Private modToDownload As String
    ''' <summary>
    ''' Number of characters of the padded motd revealed so far. Timer_motd_Tick increments it and
    ''' sets it back to 0 at the end of each pass.
    ''' </summary>
    Private motd_char_count As Integer

    ''' <summary>
    ''' These three values are saved as the eighth to tenth values of settings.ini. CheckSettings
    ''' restores the chat defaults when they are empty.
    ''' </summary>
    Public AutoScanMaps As Boolean = True
    Public ChatUser As String = "anonymous"
    Public ChatChannel As String = "0"
    ''' <summary>
    ''' Separator of the lines in the chat server's answer.
    ''' </summary>
    Public Const NewLine As String = vbCrLf
    Public ShotHotkey As Integer = 11
    Public ShotMethod As Integer = 0
    'ftp
    Dim StatusPriority As Integer = 0
    ''' <summary>
    ''' The four FTP values are the last four lines of settings.ini, in this order, and are blanked
    ''' by LoadDefaultSettings.
    ''' </summary>
    Public ftpHost As String = ""
    Public ftpFolder As String = ""
    Public ftpUser As String = ""
    Public ftpPw As String = ""

    ' gestione form
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Startup order matters. CheckAppFiles has to run before anything reads settings.ini or
        ' the database from the doc path, and Load_Settings runs last because it fills the
        ' controls, may change the language again and then queues the first folder scan.
        LogWriter.ENABLE_DEBUG = True
        LogWriter.ENABLE_LOG = True
        ' Sets the protocol used by ServicePointManager-based web requests in this process to TLS
        ' 1.2.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ' make sure we have app files (settings, database, etc) on our doc path
        CheckAppFiles()
        'clear debug log if any
        LogWriter.ClearDebug(Nothing)
        ' Uses priority 0, so any later message can replace it.
        SetStatusLabel("Welcome to CoD WaW Mod Manager :-)", 0)
        'init websites
        Label_web.Text = "https://www.modlauncher.example/"
        'init languages
        ComboBox_Language.Items.Add("English")
        ComboBox_Language.Items.Add("Italian")
        ' Setting the index raises ComboBox_Language_SelectedIndexChanged, which applies the
        ' language and queues a motd check before the settings are loaded.
        ComboBox_Language.SelectedIndex = 0
        'set default culture resources
        ResourceTools.SetDefaultCulture(Controls, ResourceTools.GetCultureString("English"))
        'init Exec Routine Timer
        Timer_Exec_Routine.Interval = 250
        ' The timer stays off until one of the request methods arms it.
        Timer_Exec_Routine.Enabled = False
        ' get App Version
        AppVersion = SharedFunctions.ReadAppVersion
        ' display version in window title
        Me.Text = My.Resources.Strings.AppTitle & " " & My.Resources.Strings.Version & " " & AppVersion
        ' Update db
        DatabaseTools.UpdateDatabase()
        'update button
        Label_Update.Visible = False
        ' load settings eventually
        Load_Settings()
    End Sub

    Private Sub Form1_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Stopping the timer first keeps a pending routine from starting while the form closes and
        ' the settings are written.
        Timer_Exec_Routine.Enabled = False   ' disactivate timer for Exec routine
        Save_Settings()                      ' save settings
    End Sub


    ''' <summary>
    ''' When docPath and appPath are the same place, there is nothing to prepare. Otherwise the
    ''' subfolders are created only if the doc root itself is missing. The database and settings.ini
    ''' are copied from the app folder only when the doc copy is absent and the app copy exists, so
    ''' existing user files are not replaced. Any I/O error is swallowed, and later code then falls
    ''' back to defaults.
    ''' </summary>
    Private Sub CheckAppFiles()
        ' if docPath=appPath all files are on the same folder
        If (docPath() = appPath()) Then Return
        ' make sure that doc-path folders exist
        Try
            If My.Computer.FileSystem.DirectoryExists(docPath()) = False Then
                My.Computer.FileSystem.CreateDirectory(docPath())   ' create if not exist
                My.Computer.FileSystem.CreateDirectory(docPath("database"))
                My.Computer.FileSystem.CreateDirectory(docPath("update"))
                My.Computer.FileSystem.CreateDirectory(docPath("update\it-IT"))
            End If
            ' copy database to docPath() if none exist
            If Not IO.File.Exists(docPath("database\db.mdb")) Then
                If IO.File.Exists(appPath("database\db.mdb")) Then
                    My.Computer.FileSystem.CopyFile(appPath("database\db.mdb"), docPath("database\db.mdb"))
                End If
            End If
            ' copy settings.ini if not exist
            If Not IO.File.Exists(docPath("settings.ini")) Then
                If IO.File.Exists(appPath("settings.ini")) Then
                    My.Computer.FileSystem.CopyFile(appPath("settings.ini"), docPath("settings.ini"))
                End If
            End If
        Catch
        End Try
    End Sub


    ' POPOLAMENTO LISTE
    Private Sub PopulateListBoxes()
        ' Nothing is scanned here. The method queues Exec_PopulateListBoxes and arms the timer,
        ' and it is skipped entirely while IsScanning is set.
        If IsScanning = True Then Return
        Exec_Routine = Exec_PopulateListBoxes
        Timer_Exec_Routine.Interval = 250
        Timer_Exec_Routine.Enabled = True
        Timer_Exec_Routine.Start()
    End Sub


    ''' <summary>
    ''' Defaults are loaded first so that On Error Resume Next leaves a default in place for any
    ''' value that is missing or fails to convert. For example, a non-numeric fullscreen value
    ''' leaves the box checked. When the file is absent, defaults are used and the license is shown,
    ''' as on a first run.
    ''' </summary>
    Private Sub Load_Settings()
        If File.Exists(docPath("settings.ini")) Then
            ' as it exists, we set the default settings
            Call LoadDefaultSettings()
            'now in case of errors or blank settings, these are still ok
            On Error Resume Next
            ' open the settings.ini file for text
            Dim TextIn As StreamReader = My.Computer.FileSystem.OpenTextFileReader(docPath("settings.ini"))
            ' and read each line until the end of it
            TextBox_CodMods_Folder.Text = TextIn.ReadLine()
            TextBox_MapsArchivie_Folder.Text = TextIn.ReadLine()
            TextBox_Cod_Folder.Text = TextIn.ReadLine()
            TextBox_Cod_Port.Text = TextIn.ReadLine()
            ' The fifth value is 1 for fullscreen. Any other number reads as windowed, as decided
            ' by getFullscreenFlag.
            CheckBox_Fullscreen.Checked = getFullscreenFlag(CInt(TextIn.ReadLine))
            ' The language is stored as the combo index, so the order of the items added in
            ' Form1_Load must not change.
            ComboBox_Language.SelectedIndex = CInt(TextIn.ReadLine)
            AppNewsShown = CInt(TextIn.ReadLine)
            AutoScanMaps = int2bool(CInt(TextIn.ReadLine))
            ChatUser = TextIn.ReadLine
            ChatChannel = TextIn.ReadLine
            ShotHotkey = CInt(TextIn.ReadLine)
            ShotMethod = CInt(TextIn.ReadLine)
            ftpHost = TextIn.ReadLine
            ftpFolder = TextIn.ReadLine
            ftpUser = TextIn.ReadLine
            ftpPw = TextIn.ReadLine
            ' Error trapping ends here, so later failures raise normally.
            On Error GoTo 0

            ' if the text is too short it means the settings aren't loading correctly
            If TextBox_CodMods_Folder.Text.Length < 5 Then
                Call LoadDefaultSettings()
            End If
            'close the stream
            TextIn.Close()
            'and check the variables integrity
            CheckSettings()
        Else
            Call LoadDefaultSettings()
            'show license (first time)
            OpenLicenseFile()
        End If
        ' set contents according to local language 
        ResourceTools.SetLanguage(Controls, ComboBox_Language.SelectedItem.ToString)
        PopulateListBoxes()
    End Sub

    ''' <summary>
    ''' Looks for d3d9.dll beside the configured executable and, if the user agrees, copies one in.
    ''' A direct copy is tried first. If it throws, GoTo batch writes cod.bat with a copy command
    ''' that uses the app-folder file and runs it through runAsAdmin. The Return after the Try stops
    ''' a successful copy from falling through into the batch step.
    ''' </summary>
    Public Sub checkT4M()
        Dim codRootFolder As String
        Dim verify As String
        Dim res As DialogResult
        ' check if T4M is present
        codRootFolder = GetPathFromPathAndFileName(TextBox_Cod_Folder.Text)
        ' The folder is joined to the file name with no separator, so it is expected to end with a
        ' backslash.
        verify = codRootFolder & "d3d9.dll"
        If My.Computer.FileSystem.FileExists(verify) = False Then
            ' ask user for copy d3d9.dll fir t4m
            res = MessageBox.Show(My.Resources.Strings.CopyT4M, My.Resources.Strings.T4M_engine, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If res = Windows.Forms.DialogResult.Yes Then
                ' ask permission to copy file to cod folder
                Try
                    ' The relative source name resolves against the current working directory. The
                    ' batch fallback uses appPath instead.
                    My.Computer.FileSystem.CopyFile("d3d9.dll", verify)
                    MessageBox.Show(My.Resources.Strings.T4M_copied, My.Resources.Strings.T4M_engine)
                Catch ex As Exception
                    MessageBox.Show(My.Resources.Strings.T4M_error_copy1 & " " & vbNewLine & ex.Message & vbNewLine & vbNewLine & My.Resources.Strings.T4M_error_copy2)
                    GoTo batch
                End Try
                Return
                ' in case of error we ask admin permissions
batch:
                ' The batch echoes localized hints and the target folder, then waits 20 seconds
                ' without letting a key skip the wait, so the user can read any copy error before
                ' the window closes.
                Dim bat As String = vbNewLine & "@ECHO OFF" & vbNewLine & "CLS" & vbNewLine & "copy """ & appPath("d3d9.dll") & """ """ & codRootFolder & """" & vbNewLine & "echo." & vbNewLine & "echo " & My.Resources.Strings.T4M_batch_if_no_errors & vbNewLine & "echo." & vbNewLine & "echo " & My.Resources.Strings.T4M_batch_if_errors & vbNewLine & "echo " & codRootFolder & vbNewLine & "echo." & vbNewLine & "echo " & My.Resources.Strings.T4M_batch_exit & vbNewLine & "echo." & vbNewLine & "TIMEOUT /T 20 /NOBREAK"
                ' run admin bat
                My.Computer.FileSystem.WriteAllText(docPath("cod.bat"), bat, False)
                ' A False result is reported to the user as the operation being cancelled.
                If (runAsAdmin(docPath("cod.bat")) = False) Then
                    MessageBox.Show(My.Resources.Strings.T4M_error_operation_cancelled, My.Resources.Strings.T4M_engine, MessageBoxButtons.OK)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False and shows a warning when the configured executable file does not exist.
    ''' Callers use the result to decide whether checkT4M runs.
    ''' </summary>
    Public Function check_codwaw() As Boolean
        ' check if codwaw exists
        If My.Computer.FileSystem.FileExists(TextBox_Cod_Folder.Text) = False Then
            MessageBox.Show(My.Resources.Strings.Cod_not_present, My.Resources.Strings.Attention)
            Return False
        End If
        Return True
    End Function
    Public Function getCurrentLanguageString() As String
        Return ComboBox_Language.SelectedItem.ToString
    End Function


    ''' <summary>
    ''' Normalizes the values read from settings.ini. A game path that does not end in an exe file
    ''' is treated as a folder, and a backslash plus the default executable name is appended to it.
    ''' An empty or missing chat user or channel falls back to anonymous and 0, the same values
    ''' LoadDefaultSettings uses.
    ''' </summary>
    Private Sub CheckSettings()
        ' check if we have codwaw.exe in the first position - as default
        If LCase(SharedFunctions.GetFileExtension(TextBox_Cod_Folder.Text)) <> "exe" Then
            addBackSlashToString(TextBox_Cod_Folder.Text)
            TextBox_Cod_Folder.Text = TextBox_Cod_Folder.Text & "codwaw.exe"
        End If
        ' chat user and channel
        If ChatUser = Nothing Then
            ChatUser = "anonymous"
        End If
        If ChatUser.Length = 0 Then
            ChatUser = "anonymous"
        End If
        If ChatChannel = Nothing Then
            ChatChannel = "0"
        End If
        If ChatChannel.Length = 0 Then
            ChatChannel = "0"
        End If
    End Sub

    ''' <summary>
    ''' Assigns every setting, so it can safely be called over a partly loaded state. The game path
    ''' is the registry install path with the executable name appended, which relies on
    ''' getCodPathFromRegistry returning a path that ends in a backslash.
    ''' </summary>
    Private Sub LoadDefaultSettings()
        TextBox_CodMods_Folder.Text = getCodModFolder() ' appdata - Documents and Settings - utente - Dati abbitanza - AppData - Local - Activision - CoDWaW - Mods
        ' The archive folder tries a maps folder under Documents, then the same name at the C:
        ' root, and is left empty if neither can be created. Each default keeps its trailing
        ' backslash.
        Try
            TextBox_MapsArchivie_Folder.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\CoDWaW_Maps\"
            My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\CoDWaW_Maps")
        Catch
            Try
                TextBox_MapsArchivie_Folder.Text = "C:\CoDWaW_Maps\"
                My.Computer.FileSystem.CreateDirectory("C:\CoDWaW_Maps")
            Catch
                TextBox_MapsArchivie_Folder.Text = ""
            End Try
        End Try
        TextBox_Cod_Folder.Text = getCodPathFromRegistry() & "codwaw.exe"
        ' Default port, written into every launch command as net_port.
        TextBox_Cod_Port.Text = "28960"
        CheckBox_Fullscreen.Checked = True
        ComboBox_Language.SelectedIndex = 0
        AppNewsShown = 0
        AutoScanMaps = True
        ChatUser = "anonymous"
        ChatChannel = "0"
        ShotHotkey = 11
        ShotMethod = 0
        ftpHost = ""
        ftpFolder = ""
        ftpUser = ""
        ftpPw = ""
    End Sub

    ''' <summary>
    ''' Writes the sixteen values one per line and overwrites settings.ini. The order must match the
    ''' reads in Load_Settings. Booleans are saved as 1 or 0, and the language is saved as its combo
    ''' index.
    ''' </summary>
    Public Sub Save_Settings()
        Dim st As String = TextBox_CodMods_Folder.Text & vbNewLine &
            TextBox_MapsArchivie_Folder.Text & vbNewLine &
            TextBox_Cod_Folder.Text & vbNewLine &
            TextBox_Cod_Port.Text & vbNewLine &
            getFullscreenCode() & vbNewLine &
            ComboBox_Language.SelectedIndex.ToString & vbNewLine &
            AppNewsShown.ToString & vbNewLine &
            bool2int(AutoScanMaps).ToString & vbNewLine &
            ChatUser & vbNewLine &
            ChatChannel & vbNewLine &
            ShotHotkey.ToString & vbNewLine &
            ShotMethod.ToString & vbNewLine &
            ftpHost & vbNewLine &
            ftpFolder & vbNewLine &
            ftpUser & vbNewLine &
            ftpPw
        My.Computer.FileSystem.WriteAllText(docPath("settings.ini"), st, False)
    End Sub

    ''' <summary>
    ''' The dialog opens at the current executable's folder with its file name filled in. Cancelling
    ''' leaves the path as it was.
    ''' </summary>
    Private Sub SelectCodExe()
        OpenFileDialog1.Filter = "Executable Files (*.exe)|*.exe;"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = GetFileNameFromPath(TextBox_Cod_Folder.Text)
        OpenFileDialog1.InitialDirectory = GetPathFromPathAndFileName(TextBox_Cod_Folder.Text)
        OpenFileDialog1.Title = My.Resources.Strings.SelectCodExe_Title
        OpenFileDialog1.Multiselect = False
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If OpenFileDialog1.FileName Is Nothing Then Return
            TextBox_Cod_Folder.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ' gestiscono le mod
    Private Sub CopyMod()
        ' Copies the archived mod into the game mods folder, replacing files with the same names.
        ' It uses SelectedItem, which is the first entry of any multi-selection. AlertForm is
        ' shown for the length of the blocking copy.
        If ListBox_MapsArchivieFolders.SelectedItems.Count > 0 Then
            AlertForm.setTitle(My.Resources.Strings.CopyingFiles)
            AlertForm.setHeaderMessage(My.Resources.Strings.CopyingMod & " " & ListBox_MapsArchivieFolders.SelectedItem.ToString)
            AlertForm.ShowMe()
            My.Computer.FileSystem.CopyDirectory((TextBox_MapsArchivie_Folder.Text & ListBox_MapsArchivieFolders.SelectedItem.ToString), (TextBox_CodMods_Folder.Text & ListBox_MapsArchivieFolders.SelectedItem.ToString), True)
            AlertForm.HideMe()
        End If
    End Sub
    ''' <summary>
    ''' Works like CopyMod in the other direction, from the game mods folder into the archive. The
    ''' AlertForm cancel button is disabled before the form is shown.
    ''' </summary>
    Private Sub BackupMod()
        ' Backup mod from CoD mods folder to Archivie folder
        If ListBox_CodModsFolders.SelectedItems.Count > 0 Then
            AlertForm.setTitle(My.Resources.Strings.CopyingFiles)
            AlertForm.setHeaderMessage(My.Resources.Strings.CopyingMod & " " & ListBox_CodModsFolders.SelectedItem.ToString)
            AlertForm.enableCancelButton(False)
            AlertForm.ShowMe()
            My.Computer.FileSystem.CopyDirectory((TextBox_CodMods_Folder.Text & ListBox_CodModsFolders.SelectedItem.ToString), (TextBox_MapsArchivie_Folder.Text & ListBox_CodModsFolders.SelectedItem.ToString), True)
            AlertForm.HideMe()
        End If
    End Sub

    ''' <summary>
    ''' Fullscreen is stored and passed to the game as 1 or 0.
    ''' </summary>
    Private Function getFullscreenCode() As Integer
        If CheckBox_Fullscreen.Checked = True Then
            Return 1
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Every code except 1 reads as windowed.
    ''' </summary>
    Private Function getFullscreenFlag(code As Integer) As Boolean
        If code = 1 Then Return True
        Return False
    End Function

    ' gestiscono i button
    Private Sub Button_Save_Settings_Click(sender As Object, e As EventArgs) Handles Button_Save_Settings.Click
        Save_Settings()
    End Sub

    ''' <summary>
    ''' After confirmation, the defaults replace all settings and are saved right away, then the
    ''' lists are rescanned for the default folders.
    ''' </summary>
    Private Sub Button_Reset_Settings_Click(sender As Object, e As EventArgs) Handles Button_Reset_Settings.Click
        If MsgBox(My.Resources.Strings.LoadDefaultSettings & " ?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            LoadDefaultSettings()
            Save_Settings()
            PopulateListBoxes()
        End If
    End Sub

    ''' <summary>
    ''' Lists every selected folder in the confirmation, then deletes each one recursively from the
    ''' archive. A failure on one folder is ignored so the rest are still removed, and the rescan
    ''' afterwards shows what actually remains.
    ''' </summary>
    Private Sub Delete_ArchiviedMap()
        If ListBox_MapsArchivieFolders.SelectedItems.Count > 0 Then
            Dim i As Integer
            Dim s As String = ""
            For i = 0 To ListBox_MapsArchivieFolders.SelectedItems.Count - 1
                s = s & vbNewLine & "- " & ListBox_MapsArchivieFolders.SelectedItems(i).ToString
            Next
            If MsgBox(My.Resources.Strings.DeleteSelectedMod & ": " & s & vbNewLine & My.Resources.Strings.FromArchivieFolder & " ?", MsgBoxStyle.OkCancel, My.Resources.Strings.DeleteMod) = MsgBoxResult.Ok Then
                For i = 0 To ListBox_MapsArchivieFolders.SelectedItems.Count - 1
                    Try
                        Directory.Delete(TextBox_MapsArchivie_Folder.Text & ListBox_MapsArchivieFolders.SelectedItems(i).ToString, True)
                    Catch
                    End Try
                Next
                PopulateListBoxes()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The prompt has three answers. Cancel aborts. Yes deletes only those selected mods that also
    ''' exist in the archive folder. No deletes all selected mods. For example, with mods A and B
    ''' selected and only A archived, Yes removes A and keeps B.
    ''' </summary>
    Private Sub Delete_CodFolderMap()
        If ListBox_CodModsFolders.SelectedItems.Count > 0 Then
            Dim i As Integer
            Dim s As String = ""
            For i = 0 To ListBox_CodModsFolders.SelectedItems.Count - 1
                s = s & vbNewLine & "- " & ListBox_CodModsFolders.SelectedItems(i).ToString
            Next
            Dim ask As MsgBoxResult = MsgBox(My.Resources.Strings.DeleteSelectedMod & ": " & s & vbNewLine & My.Resources.Strings.FromCodModsFolder & " ?" & vbNewLine & vbNewLine & My.Resources.Strings.DeleteModCheckInstructions, MsgBoxStyle.YesNoCancel, My.Resources.Strings.DeleteMod)
            If ask = MsgBoxResult.Cancel Then Return
            For i = 0 To ListBox_CodModsFolders.SelectedItems.Count - 1
                Dim yes As Boolean = True
                If ask = MsgBoxResult.Yes Then
                    ' A mod whose archive copy cannot be found is skipped under the Yes answer.
                    If CheckIsModFolderExists(TextBox_MapsArchivie_Folder.Text & ListBox_CodModsFolders.SelectedItems(i).ToString) = False Then yes = False
                End If
                If yes = True Then
                    Try
                        Directory.Delete(TextBox_CodMods_Folder.Text & ListBox_CodModsFolders.SelectedItems(i).ToString, True)
                    Catch
                    End Try
                End If
            Next
            PopulateListBoxes()
        End If
    End Sub

    Private Sub Button_Delete_ArchiviedMap_Click(sender As Object, e As EventArgs) Handles Button_Delete_ArchiviedMap.Click
        Delete_ArchiviedMap()
    End Sub

    Private Sub Button_Delete_CodMod_Click(sender As Object, e As EventArgs) Handles Button_Delete_CodMod.Click
        Delete_CodFolderMap()
    End Sub

    ''' <summary>
    ''' The mod is run in place from the game mods folder, so delete is False and nothing is copied
    ''' or removed.
    ''' </summary>
    Private Sub Button_RunFromCodMods_Click(sender As Object, e As EventArgs) Handles Button_RunFromCodMods.Click
        If ListBox_CodModsFolders.SelectedItems.Count > 0 Then
            RunCoD(ListBox_CodModsFolders.SelectedItem.ToString, False)
        End If
    End Sub

    ''' <summary>
    ''' Running from the archive passes delete=True. The batch then copies the mod into the mods
    ''' folder first and removes it after play.
    ''' </summary>
    Private Sub Button_RunFromArchivie_Click(sender As Object, e As EventArgs) Handles Button_RunFromArchivie.Click
        If ListBox_MapsArchivieFolders.SelectedItems.Count > 0 Then
            RunCoD(ListBox_MapsArchivieFolders.SelectedItem.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Launches the executable without a mod by writing cod.bat to the doc path and starting it.
    ''' The first two characters of the path, such as D:, are written as a command of their own
    ''' because cd without /d does not change drive. The cd then makes the game folder the working
    ''' directory.
    ''' </summary>
    Public Sub RunCoD_sp()
        Dim drv As String = Mid(TextBox_Cod_Folder.Text, 1, 2)
        Dim bat As String
        Dim run As String = getRunCodStr("sp")
        bat = vbCrLf & "@cls" &
            vbCrLf & "@echo off" &
            vbCrLf & drv &
            vbCrLf & "cd """ & GetPathFromPathAndFileName(TextBox_Cod_Folder.Text) & """" &
            vbCrLf & run &
            vbCrLf
        My.Computer.FileSystem.WriteAllText(docPath("cod.bat"), bat, False)
        Process.Start(docPath("cod.bat"))
    End Sub
    ' handles starting cod-mp executable
    Public Sub RunCoD_mp()
        ' Builds the same batch as RunCoD_sp, but with the fixed multiplayer executable name from
        ' getRunCodStr.
        Dim drv As String = Mid(TextBox_Cod_Folder.Text, 1, 2)
        Dim bat As String
        Dim run As String = getRunCodStr("mp")
        bat = vbCrLf & "@cls" &
            vbCrLf & "@echo off" &
            vbCrLf & drv &
            vbCrLf & "cd """ & GetPathFromPathAndFileName(TextBox_Cod_Folder.Text) & """" &
            vbCrLf & run &
            vbCrLf
        My.Computer.FileSystem.WriteAllText(docPath("cod.bat"), bat, False)
        Process.Start(docPath("cod.bat"))
    End Sub

    ''' <summary>
    ''' Builds the game command for the batch. The value sp, or Nothing, runs the configured
    ''' executable, mp runs the fixed multiplayer file, and any other value is treated as a mod name
    ''' and passed as fs_game under mods/. For example, with executable game.exe, port 28960,
    ''' fullscreen on and mod mymap, the result is "game.exe" +set net_port 28960 +set fs_game
    ''' "mods/mymap" +set r_fullscreen 1. Nothing is escaped here.
    ''' </summary>
    Private Function getRunCodStr(modName As String) As String
        Dim st As String
        If IsNothing(modName) Or modName = "sp" Then ' run codwaw
            st = """" & GetFileNameFromPath(TextBox_Cod_Folder.Text) & """ +set net_port " & TextBox_Cod_Port.Text & " +set r_fullscreen " & getFullscreenCode()
        ElseIf modName = "mp" Then
            modName.TrimEnd()
            st = """CoDWaWmp.exe""" & " +set net_port " & TextBox_Cod_Port.Text & " +set r_fullscreen " & getFullscreenCode()
        Else
            st = """" & GetFileNameFromPath(TextBox_Cod_Folder.Text) & """ +set net_port " & TextBox_Cod_Port.Text & " +set fs_game ""mods/" & modName & """ +set r_fullscreen " & getFullscreenCode()
        End If
        Return st
    End Function

    ' start the selected mod with default mod-enabled executable file "codwaw.exe"
    Public Sub RunCoD(modName As String, ByVal delete As Boolean)
        ' Asks for confirmation, then writes and starts cod.bat. The mod name is used in two
        ' escaped forms: batName for text inside double quotes and echoName for echo lines. batRun
        ' is the command rebuilt with batName, so a % in the name reaches the game unchanged. The
        ' database count, the HUD update and the chat message all happen right after the batch
        ' starts, not when the game ends.
        Dim drv1, drv2 As String
        Dim bat As String
        modName.TrimEnd()
        Dim run As String = getRunCodStr(modName)
        Dim batName As String = BatchQuotedText(modName)
        Dim echoName As String = BatchEchoText(modName)
        Dim batRun As String = getRunCodStr(batName)
        ' The prompt shows run, which is built from the unescaped name, while the batch itself
        ' uses batRun.
        If MsgBox(My.Resources.Strings.Ask_RunCodWithMod & ": " & modName & " ? " & vbNewLine & run, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            ' Drive letters of the game path and the archive path, each used to switch drive
            ' before its cd.
            drv1 = Mid(TextBox_Cod_Folder.Text, 1, 2)
            drv2 = Mid(TextBox_MapsArchivie_Folder.Text, 1, 2)
            'aggiunto per eliminare dovunque e copiare - 20120809
            bat = vbCrLf & "@cls" &
                        vbCrLf & "@echo off" &
                        vbCrLf
            ' In archive mode, the batch creates the mod folder under the game mods folder and
            ' xcopies the archived files into it. /e includes subfolders, even empty ones, and /Y
            ' suppresses overwrite prompts.
            If delete Then
                bat &= "echo " & My.Resources.Strings.CopyingMod & " " & echoName &
                        vbCrLf & "md """ & TextBox_CodMods_Folder.Text & batName & """" &
                        vbCrLf & "xcopy """ & TextBox_MapsArchivie_Folder.Text & batName & "\*"" """ & TextBox_CodMods_Folder.Text & batName & """ /e /Y" &
                        vbCrLf
            End If
            ' wmic prints LocalDateTime=value. The for /F splits that line on = and keeps the
            ' value, whose digits are four for the year and then two each for month, day, hour,
            ' minute and second. Offsets 0,4 4,2 6,2 8,2 10,2 12,2 rebuild it as YYYY-MM-DD
            ' hh:mm:ss, stored as timestart. %% is how a batch file writes a for variable, and
            ' 2^>NUL hides wmic errors, with the caret keeping > from redirecting the for itself.
            ' refresh.txt is appended in the app folder just before the game command.
            bat &= drv1 &
            vbCrLf & "cd """ & GetPathFromPathAndFileName(TextBox_Cod_Folder.Text) & """" &
            vbCrLf & "for /F ""usebackq tokens=1,2 delims=="" %%i in (`wmic os get LocalDateTime /VALUE 2^>NUL`) do if '.%%i.'=='.LocalDateTime.' set ldt=%%j" &
            vbCrLf & "set ldt=%ldt:~0,4%-%ldt:~4,2%-%ldt:~6,2% %ldt:~8,2%:%ldt:~10,2%:%ldt:~12,2%" &
            vbCrLf & "set timestart=%ldt%" &
            vbCrLf & "echo ***" & My.Resources.Strings.BatchStartCodMod & " " & echoName & "***" &
            vbCrLf & "echo 1 >> """ & My.Application.Info.DirectoryPath & "\refresh.txt""" &
            vbCrLf & batRun &
            vbCrLf
            ' In archive mode, the copied mod folder is removed from the game mods folder after
            ' the game command. /s covers subfolders and /q skips the prompt.
            If delete Then
                bat &= "echo " & My.Resources.Strings.BatchDeleteCodMod & " " & echoName &
                vbCrLf & "RmDir """ & TextBox_CodMods_Folder.Text & batName & """ /s /q" &
                vbCrLf
            End If
            ' Switches to the archive drive and folder and reads the time again, keeping only
            ' hh:mm:ss. It then appends one line of the form [start - end] MAP name to
            ' mod_usage_log.txt there, the file that OpenModsUsageLogFile opens. Deleting
            ' refresh.txt at the end means that file exists only between the launch step and this
            ' one.
            bat &= drv2 &
            vbCrLf & "cd """ & TextBox_MapsArchivie_Folder.Text & """" &
            vbCrLf & "for /F ""usebackq tokens=1,2 delims=="" %%i in (`wmic os get LocalDateTime /VALUE 2^>NUL`) do if '.%%i.'=='.LocalDateTime.' set ldt=%%j" &
            vbCrLf & "set ldt=%ldt:~8,2%:%ldt:~10,2%:%ldt:~12,2%" &
            vbCrLf & "echo [%timestart% - %ldt%] MAP " & echoName & " >> mod_usage_log.txt" &
            vbCrLf & "del """ & My.Application.Info.DirectoryPath & "\refresh.txt""" &
            vbCrLf
            ' cod.bat is overwritten on every launch. RunCoD_sp, RunCoD_mp and checkT4M write the
            ' same file name.
            My.Computer.FileSystem.WriteAllText(docPath("cod.bat"), bat, False)
            Process.Start(docPath("cod.bat"))
            'update database info for played mod
            DatabaseTools.Db_SetDatiModVisiteIncrement(modName)
            'update info on mod list form
            FormModList.updateCurrentModHud(modName)
            'send info to chat
            SendChatMessage("IS PLAYING *** [" & modName & "]")
        End If

    End Sub

    ' text placed inside double quotes in a batch file
    Private Function BatchQuotedText(ByVal text As String) As String
        ' Inside double quotes, % is the only character cmd still expands, so it is doubled. For
        ' example, 100%map becomes 100%%map, which the batch reads back as 100%map.
        Return text.Replace("%", "%%")
    End Function

    ' text placed outside quotes in a batch file
    Private Function BatchEchoText(ByVal text As String) As String
        ' Outside quotes, cmd also interprets ^ & | < > ( ), so each of these gets a caret in
        ' front, and % is doubled. For example, a&b(2)% becomes a^&b^(2^)%%, which echo prints as
        ' a&b(2)%.
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In text
            Select Case c
                Case "^"c, "&"c, "|"c, "<"c, ">"c, "("c, ")"c
                    sb.Append("^"c)
            End Select
            If c = "%"c Then sb.Append("%%") Else sb.Append(c)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Reads InstallPath from the 32-bit registry view of HKLM. The third argument is returned when
    ''' the value is missing. When the key itself is absent, GetValue returns Nothing and ToString
    ''' throws, and the Catch returns a default path. Callers append the executable name directly,
    ''' so the path ends with a backslash.
    ''' </summary>
    Private Function getCodPathFromRegistry() As String
        Dim val As String
        Try
            val = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Activision\Call of Duty WAW", "InstallPath", "C:\Program Files\Activision\Call of Duty World At War\").ToString()
        Catch ex As Exception
            val = "C:\Program Files\Activision\Call of Duty World at War\"
        End Try
        Return val
    End Function


    '  gestisco la chat
    Public Sub SendChatMessage(ByVal msg As String)
        ' Stores the text in CurrentMessage and queues Exec_SendChatMessage. Like every other
        ' request, it replaces any pending routine code.
        CurrentMessage = msg
        Exec_Routine = Exec_SendChatMessage
        Timer_Exec_Routine.Interval = 250
        Timer_Exec_Routine.Enabled = True
        Timer_Exec_Routine.Start()
    End Sub

    ' gestione eventi
    Private Sub TextBox_Cod_Folder_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Cod_Folder.LostFocus
        ' check if we have codwaw.exe in the first position - as default
        If LCase(SharedFunctions.GetFileExtension(TextBox_Cod_Folder.Text)) <> "exe" Then
            ' Same normalization as CheckSettings. Editing the path can then prompt for the
            ' d3d9.dll copy, but only if the executable exists.
            addBackSlashToString(TextBox_Cod_Folder.Text)
            TextBox_Cod_Folder.Text = TextBox_Cod_Folder.Text & "codwaw.exe"
        End If
        If check_codwaw() Then
            checkT4M()
        End If
    End Sub

    Private Sub TextBox_MapsArchivie_Folder_LostFocus(sender As Object, e As EventArgs) Handles TextBox_MapsArchivie_Folder.LostFocus
        ' Adds the trailing backslash that mod names are appended to, then queues a rescan.
        addBackSlashToString(TextBox_MapsArchivie_Folder.Text)
        PopulateListBoxes()
    End Sub
    Private Sub TextBox_CodMods_Folder_LostFocus(sender As Object, e As EventArgs) Handles TextBox_CodMods_Folder.LostFocus
        addBackSlashToString(TextBox_CodMods_Folder.Text)
        PopulateListBoxes()
    End Sub

    ''' <summary>
    ''' Derives the local app-data path by cutting APPDATA just before Roaming. For example,
    ''' C:\Users\X\AppData\Roaming gives C:\Users\X\AppData\, and the game's folder under Local is
    ''' appended to that. The mods subfolder is created if missing, and the returned path ends in
    ''' mods\ so names can be appended.
    ''' </summary>
    Private Function getCodModFolder() As String
        Dim appdata As String = System.Environment.GetEnvironmentVariable("appdata")
        Dim os As String = System.Environment.OSVersion.ToString
        Dim gameDataFolder As String
        If InStr(os, "Windows XP") > 0 Then
            gameDataFolder = Mid(appdata, 1, InStr(appdata, "Roaming") - 1) & "Local Settings\Application Data\Activision\CoDWaW"
        End If
        gameDataFolder = Mid(appdata, 1, InStr(appdata, "Roaming") - 1) & "Local\Activision\CoDWaW"
        'verify path folder is complete with specific mod Folder
        'create folder if not exist
        If My.Computer.FileSystem.DirectoryExists(gameDataFolder & "\mods") = False Then
            My.Computer.FileSystem.CreateDirectory(gameDataFolder & "\mods")
        End If
        gameDataFolder = gameDataFolder & "\mods\"
        Return gameDataFolder
    End Function
    ' gestisce i path
    Private Sub OpenMapsArchivieFolder()
        ' The path is quoted, and loses its last "\", which would escape the closing quote.
        System.Diagnostics.Process.Start("explorer.exe ", """" & TextBox_MapsArchivie_Folder.Text.TrimEnd("\"c) & """")
    End Sub
    Private Sub OpenCodModsFolder()
        System.Diagnostics.Process.Start("explorer.exe ", """" & TextBox_CodMods_Folder.Text.TrimEnd("\"c) & """")
    End Sub
    ''' <summary>
    ''' Opens the usage log that RunCoD's batch writes in the archive folder. The path relies on
    ''' that folder ending with a backslash.
    ''' </summary>
    Public Sub OpenModsUsageLogFile()
        System.Diagnostics.Process.Start("notepad.exe ", """" & TextBox_MapsArchivie_Folder.Text & "mod_usage_log.txt""")
    End Sub
    ''' <summary>
    ''' Picks the RTF by the culture string of the selected language, as
    ''' license.&lt;culture&gt;.rtf. The help and news files below follow the same pattern.
    ''' </summary>
    Public Sub OpenLicenseFile()
        ' show info
        FormNotepad.DisplayMessageFile("license." & ResourceTools.GetCultureString(ComboBox_Language.SelectedItem.ToString) & ".rtf")
    End Sub
    Public Sub OpenHelpFile()
        ' show info
        FormNotepad.DisplayMessageFile("help." & ResourceTools.GetCultureString(ComboBox_Language.SelectedItem.ToString) & ".rtf")
    End Sub
    Public Sub OpenNewsFile()
        ' show info
        FormNotepad.DisplayMessageFile("news." & ResourceTools.GetCultureString(ComboBox_Language.SelectedItem.ToString) & ".rtf")
    End Sub

    ' gestiscono i click sui pulsanti
    Private Sub Button_CodMods_Folder_Explore_Click(sender As Object, e As EventArgs) Handles Button_CodMods_Folder_Explore.Click
        OpenCodModsFolder()
    End Sub
    Private Sub Button_MapsArchivie_Folder_Explore_Click(sender As Object, e As EventArgs) Handles Button_MapsArchivie_Folder_Explore.Click
        OpenMapsArchivieFolder()
    End Sub

    ''' <summary>
    ''' ChooseCod_Folder receives the Text property by reference, so a confirmed choice is written
    ''' back to the text box before the lists are rescanned.
    ''' </summary>
    Private Sub Button_MapsArchivie_Folder_Select_Click(sender As Object, e As EventArgs) Handles Button_MapsArchivie_Folder_Select.Click
        ChooseCod_Folder(TextBox_MapsArchivie_Folder.Text)
        PopulateListBoxes()
    End Sub

    Private Sub Button_CodMods_Folder_Select_Click(sender As Object, e As EventArgs) Handles Button_CodMods_Folder_Select.Click
        ChooseCod_Folder(TextBox_CodMods_Folder.Text)
        PopulateListBoxes()
    End Sub

    ''' <summary>
    ''' Starts the browser at the current path. Only on OK is the value replaced, with the selection
    ''' plus a trailing backslash; Cancel leaves it untouched.
    ''' </summary>
    Private Sub ChooseCod_Folder(ByRef path As String)
        FolderBrowserDialog1.ShowNewFolderButton = True
        FolderBrowserDialog1.SelectedPath = path
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then path = FolderBrowserDialog1.SelectedPath & "\"
    End Sub

    Private Sub Button_Refresh_Click(sender As Object, e As EventArgs) Handles Button_Refresh.Click
        PopulateListBoxes()
    End Sub

    ' gestisco i pulsanti backup
    Private Sub Button_Backup_Mod_Click(sender As Object, e As EventArgs) Handles Button_Backup_Mod.Click
        BackupMod()
    End Sub

    Private Sub Button_CopyMod_Click(sender As Object, e As EventArgs) Handles Button_CopyMod.Click
        CopyMod()
    End Sub

    Private Sub Button_Backup_All_Mod_Click(sender As Object, e As EventArgs) Handles Button_Backup_All_Mod.Click
        BackupAllMods()
    End Sub

    Private Sub Button_Install_All_Mod_Click(sender As Object, e As EventArgs) Handles Button_Install_All_Mod.Click
        InstallAllMods()
    End Sub

    Private Sub Button_Show_Mods_Usage_Log_File_Click(sender As Object, e As EventArgs) Handles Button_Show_Mods_Usage_Log_File.Click
        OpenModsUsageLogFile()
    End Sub

    ''' <summary>
    ''' Runs on every index change, including those made in Form1_Load and Load_Settings. Each
    ''' change reapplies the resource strings and queues a fresh motd check.
    ''' </summary>
    Private Sub ComboBox_Language_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Language.SelectedIndexChanged
        ResourceTools.SetLanguage(Controls, ComboBox_Language.SelectedItem.ToString)
        CheckForMotd()
    End Sub

    Public Function GetCodModsFolder() As String
        Return TextBox_CodMods_Folder.Text
    End Function

    Public Function GetArchivieFolder() As String
        Return TextBox_MapsArchivie_Folder.Text
    End Function

    ''' <summary>
    ''' Prefers launching through FormModList. The form is shown first if its handle does not exist
    ''' yet, and if SelectThisMap finds the mod there, RunSelectedMod runs it. Otherwise the mod
    ''' goes straight to RunCoD, where delete decides whether it is copied from the archive for the
    ''' session.
    ''' </summary>
    Public Sub StartCodMod(modName As String, delete As Boolean)
        If FormModList.IsHandleCreated = False Then FormModList.Show()
        If FormModList.IsHandleCreated = True Then
            If FormModList.SelectThisMap(modName) = True Then
                FormModList.RunSelectedMod()
                Return
            End If
        End If
        RunCoD(modName, delete)
    End Sub

    Private Sub Button_Mod_List_Click(sender As Object, e As EventArgs) Handles Button_Mod_List.Click
        FormModList.Show()
    End Sub

    Private Sub Label_License_Click(sender As Object, e As EventArgs) Handles Label_License.Click
        OpenLicenseFile()
    End Sub

    Private Sub Label_Help_Click(sender As Object, e As EventArgs) Handles Label_Help.Click
        OpenHelpFile()
    End Sub

    Private Sub Label_Web_Click(sender As Object, e As EventArgs) Handles Label_web.Click
        NavigateWebURL("https://www.modlauncher.example/", "default")
    End Sub

    ''' <summary>
    ''' Opens and focuses the chat window, runs the executable and d3d9.dll checks, then queues the
    ''' motd check.
    ''' </summary>
    Private Sub LoadLastModules()
        ' Chat
        FormChat.Show()
        FormChat.Activate()
        ' t4m
        If check_codwaw() Then
            checkT4M()
        End If
        ' motd
        CheckForMotd()
    End Sub

    ''' <summary>
    ''' Shows a priority-2 status so that the priority-0 hover tips cannot overwrite it, sets the
    ''' wait cursor, and queues Exec_CheckForUpdates.
    ''' </summary>
    Public Sub CheckForUpdates()
        LogWriter.WriteDebug("CheckForUpdates()")
        SetStatusLabel(My.Resources.Strings.CheckingForUpdates, 2)
        Me.Cursor = Cursors.WaitCursor
        Exec_Routine = Exec_CheckForUpdates
        Timer_Exec_Routine.Interval = 250
        Timer_Exec_Routine.Enabled = True
        Timer_Exec_Routine.Start()
    End Sub


    ''' <summary>
    ''' Same request pattern as CheckForUpdates, but the wait cursor is set on FormModList rather
    ''' than on this form.
    ''' </summary>
    Public Sub DownloadMapLink()
        LogWriter.WriteDebug("DownloadMapLink()")
        SetStatusLabel(My.Resources.Strings.DownloadingMapLink, 2)
        FormModList.Cursor = Cursors.WaitCursor
        Exec_Routine = Exec_DownloadMapLink
        Timer_Exec_Routine.Interval = 250
        Timer_Exec_Routine.Enabled = True
        Timer_Exec_Routine.Start()
    End Sub

    ''' <summary>
    ''' The map name goes into Exec_Param_01 for the queued routine. A later request overwrites both
    ''' fields.
    ''' </summary>
    Public Sub CheckForMapLink(ByVal mapName As String)
        LogWriter.WriteDebug("CheckForMapLink()")
        SetStatusLabel(My.Resources.Strings.DownloadingMapLink, 2)
        Me.Cursor = Cursors.WaitCursor
        Exec_Routine = Exec_CheckForMapLink
        Exec_Param_01 = mapName
        Timer_Exec_Routine.Interval = 250
        Timer_Exec_Routine.Enabled = True
        Timer_Exec_Routine.Start()
    End Sub


    ''' <summary>
    ''' Priority-2 status, wait cursor and a queued Exec_CheckForMotd. It runs on every language
    ''' change as well as from LoadLastModules.
    ''' </summary>
    Private Sub CheckForMotd()
        LogWriter.WriteDebug("CheckForMotd()")
        SetStatusLabel(My.Resources.Strings.CheckingForMotd, 2)
        Me.Cursor = Cursors.WaitCursor
        Exec_Routine = Exec_CheckForMotd
        Timer_Exec_Routine.Interval = 250
        Timer_Exec_Routine.Enabled = True
        Timer_Exec_Routine.Start()
    End Sub

    ' scroll the motd text
    Private Sub ShowMotd(ByVal message As String)
        ' Stores the text, clears the label and starts Timer_motd, which reveals one character
        ' every 100 ms.
        motd_message = message
        Label_motd.Text = ""
        Timer_motd.Enabled = True
        Timer_motd.Interval = 100 ' we set the interval between each char shown
    End Sub

    ''' <summary>
    ''' A message replaces the current one only when its priority is at least the stored one. A
    ''' negative priority acts as a reset: it becomes 0 and also drops the stored priority to 0, so
    ''' that message always shows. For example, after CheckForUpdates sets priority 2, hover tips at
    ''' 0 are ignored until a call at 2 or higher, or a negative one, is made.
    ''' </summary>
    Public Sub SetStatusLabel(ByVal statusText As String, ByVal priority As Integer) ' the higher the priority, the more important is the message
        If priority < 0 Then
            priority = 0
            StatusPriority = 0
        End If
        If priority > StatusPriority Or priority = StatusPriority Then
            Label_Status.Text = statusText
            StatusPriority = priority
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking an archived mod starts it with delete=True, so it is installed for the
    ''' session and removed afterwards. The mods-folder list passes False.
    ''' </summary>
    Private Sub ListBox_MapsArchivieFolders_DoubleClick(sender As Object, e As EventArgs) Handles ListBox_MapsArchivieFolders.DoubleClick
        If ListBox_MapsArchivieFolders.SelectedItems.Count > 0 Then
            StartCodMod(ListBox_MapsArchivieFolders.SelectedItem.ToString, True)
        End If
    End Sub
    Private Sub ListBox_CodModsFolders_DoubleClick(sender As Object, e As EventArgs) Handles ListBox_CodModsFolders.DoubleClick
        If ListBox_CodModsFolders.SelectedItems.Count > 0 Then
            StartCodMod(ListBox_CodModsFolders.SelectedItem.ToString, False)
        End If
    End Sub
    Private Sub ListBox_CodModsFolders_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_CodModsFolders.SelectedIndexChanged

    End Sub

    ' status label events
    Private Sub ListBox_MapsArchivieFolders_MouseEnter(sender As Object, e As EventArgs) Handles ListBox_MapsArchivieFolders.MouseEnter
        ' Every hover handler below uses priority 0, so its tip shows only while no
        ' higher-priority status is held.
        SetStatusLabel(My.Resources.Strings.Tip_HoldShiftForMultiselection, 0)
    End Sub

    Private Sub ListBox_MapsArchivieFolders_MouseLeave(sender As Object, e As EventArgs) Handles ListBox_MapsArchivieFolders.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub ListBox_CodModsFolders_MouseEnter(sender As Object, e As EventArgs) Handles ListBox_CodModsFolders.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_HoldShiftForMultiselection, 0)
    End Sub

    Private Sub ListBox_CodModsFolders_MouseLeave(sender As Object, e As EventArgs) Handles ListBox_CodModsFolders.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub TextBox_Cod_Folder_MouseEnter(sender As Object, e As EventArgs) Handles TextBox_Cod_Folder.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_CodFolder, 0)
    End Sub

    Private Sub TextBox_Cod_Folder_MouseLeave(sender As Object, e As EventArgs) Handles TextBox_Cod_Folder.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub TextBox_MapsArchivie_Folder_MouseEnter(sender As Object, e As EventArgs) Handles TextBox_MapsArchivie_Folder.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ArchivieFolder, 0)
    End Sub

    Private Sub TextBox_MapsArchivie_Folder_MouseLeave(sender As Object, e As EventArgs) Handles TextBox_MapsArchivie_Folder.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub TextBox_CodMods_Folder_MouseEnter(sender As Object, e As EventArgs) Handles TextBox_CodMods_Folder.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_CodModsFolder, 0)
    End Sub

    Private Sub TextBox_CodMods_Folder_MouseLeave(sender As Object, e As EventArgs) Handles TextBox_CodMods_Folder.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub TextBox_Cod_Port_MouseEnter(sender As Object, e As EventArgs) Handles TextBox_Cod_Port.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_Port, 0)
    End Sub

    Private Sub TextBox_Cod_Port_MouseLeave(sender As Object, e As EventArgs) Handles TextBox_Cod_Port.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_Refresh_MouseEnter(sender As Object, e As EventArgs) Handles Button_Refresh.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ButtonRefresh, 0)
    End Sub
    Private Sub Button_Refresh_MouseLeave(sender As Object, e As EventArgs) Handles Button_Refresh.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_CodMods_Folder_Explore_MouseEnter(sender As Object, e As EventArgs) Handles Button_CodMods_Folder_Explore.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ButtonExploreCoDModsFolder, 0)
    End Sub
    Private Sub Button_CodMods_Folder_Explore_MouseLeave(sender As Object, e As EventArgs) Handles Button_CodMods_Folder_Explore.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_MapsArchivie_Folder_Explore_MouseEnter(sender As Object, e As EventArgs) Handles Button_MapsArchivie_Folder_Explore.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ButtonExploreArchivieFolder, 0)
    End Sub
    Private Sub Button_MapsArchivie_Folder_Explore_MouseLeave(sender As Object, e As EventArgs) Handles Button_MapsArchivie_Folder_Explore.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub CheckBox_Fullscreen_MouseEnter(sender As Object, e As EventArgs) Handles CheckBox_Fullscreen.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_Fullscreen, 0)
    End Sub
    Private Sub CheckBox_Fullscreen_MouseLeave(sender As Object, e As EventArgs) Handles CheckBox_Fullscreen.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_RunFromArchivie_MouseEnter(sender As Object, e As EventArgs) Handles Button_RunFromArchivie.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_RunCodFromArchivie, 0)
    End Sub
    Private Sub Button_RunFromArchivie_MouseLeave(sender As Object, e As EventArgs) Handles Button_RunFromArchivie.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_RunFromCodMods_MouseEnter(sender As Object, e As EventArgs) Handles Button_RunFromCodMods.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_RunCodFromCodMods, 0)
    End Sub
    Private Sub Button_RunFromCodMods_MouseLeave(sender As Object, e As EventArgs) Handles Button_RunFromCodMods.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_Delete_ArchiviedMap_MouseEnter(sender As Object, e As EventArgs) Handles Button_Delete_ArchiviedMap.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_DeleteFromArchivie, 0)
    End Sub
    Private Sub Button_Delete_ArchiviedMap_MouseLeave(sender As Object, e As EventArgs) Handles Button_Delete_ArchiviedMap.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_Delete_CodMod_MouseEnter(sender As Object, e As EventArgs) Handles Button_Delete_CodMod.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_DeleteFromCodMods, 0)
    End Sub
    Private Sub Button_Delete_CodMod_MouseLeave(sender As Object, e As EventArgs) Handles Button_Delete_CodMod.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_CopyMod_MouseEnter(sender As Object, e As EventArgs) Handles Button_CopyMod.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ButtonCopyFromArchivie, 0)
    End Sub
    Private Sub Button_CopyMod_MouseLeave(sender As Object, e As EventArgs) Handles Button_CopyMod.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_Backup_Mod_MouseEnter(sender As Object, e As EventArgs) Handles Button_Backup_Mod.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ButtonCopyFromCodMods, 0)
    End Sub
    Private Sub Button_Backup_Mod_MouseLeave(sender As Object, e As EventArgs) Handles Button_Backup_Mod.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_Install_All_Mod_MouseEnter(sender As Object, e As EventArgs) Handles Button_Install_All_Mod.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ButtonAllCopyFromArchivie, 0)
    End Sub
    Private Sub Button_Install_All_Mod_MouseLeave(sender As Object, e As EventArgs) Handles Button_Install_All_Mod.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_Backup_All_Mod_MouseEnter(sender As Object, e As EventArgs) Handles Button_Backup_All_Mod.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ButtonAllCopyFromCodMods, 0)
    End Sub
    Private Sub Button_Backup_All_Mod_MouseLeave(sender As Object, e As EventArgs) Handles Button_Backup_All_Mod.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_CodMods_Install_Map_MouseEnter(sender As Object, e As EventArgs) Handles Button_CodMods_Install_Map.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_InstallNewMapInCodMod, 0)
    End Sub
    Private Sub Button_CodMods_Install_Map_MouseLeave(sender As Object, e As EventArgs) Handles Button_CodMods_Install_Map.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
    Private Sub Button_Archivie_Install_Map_MouseEnter(sender As Object, e As EventArgs) Handles Button_Archivie_Install_Map.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_InstallNewMapInArchivie, 0)
    End Sub
    Private Sub Button_Archivie_Install_Map_MouseLeave(sender As Object, e As EventArgs) Handles Button_Archivie_Install_Map.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub

    Private Sub Label_Update_MouseEnter(sender As Object, e As EventArgs) Handles Label_Update.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ManualUpdate, 0)
    End Sub
    Private Sub Label_Update_MouseLeave(sender As Object, e As EventArgs) Handles Label_Update.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub

    ''' <summary>
    ''' Lets the user pick an existing mod folder, with new-folder creation turned off, and passes
    ''' it to CopyNewMod for the given destination.
    ''' </summary>
    Private Sub InstallNewMod(destination_path As String)
        'get source path 
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.Description = My.Resources.Strings.InstallNewMod_Description
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim path As String = FolderBrowserDialog1.SelectedPath
            CopyNewMod(path, destination_path)
        End If
    End Sub
    ''' <summary>
    ''' Copies only folders that CheckIsValidModFolder accepts. The mod name is the last segment of
    ''' the source path, so D:\downloads\mymap installs as destination_path &amp; mymap, replacing
    ''' files with the same names. An invalid folder gets a message and nothing is copied.
    ''' </summary>
    Private Sub CopyNewMod(path As String, destination_path As String)
        If CheckIsValidModFolder(path) Then
            Dim modName As String = SharedFunctions.GetFileNameFromPath(path)
            AlertForm.setTitle(My.Resources.Strings.CopyingFiles)
            AlertForm.setHeaderMessage(My.Resources.Strings.CopyingMod & " " & modName)
            AlertForm.ShowMe()
            My.Computer.FileSystem.CopyDirectory(path, destination_path & modName, True)
            AlertForm.HideMe()
            PopulateListBoxes()
        Else
            MsgBox(My.Resources.Strings.InstallNewMod_InvalidMod, MsgBoxStyle.OkOnly, My.Resources.Strings.InstallNewMod_Title)
        End If

    End Sub

    Private Sub Button_CodMods_Install_Map_Click(sender As Object, e As EventArgs) Handles Button_CodMods_Install_Map.Click
        InstallNewMod(TextBox_CodMods_Folder.Text)
    End Sub

    Private Sub Button_Archivie_Install_Map_Click(sender As Object, e As EventArgs) Handles Button_Archivie_Install_Map.Click
        InstallNewMod(TextBox_MapsArchivie_Folder.Text)
    End Sub

    Private Sub Button_Cod_exe_select_Click(sender As Object, e As EventArgs) Handles Button_Cod_exe_select.Click
        SelectCodExe()
    End Sub

    Private Sub Label_Update_Click(sender As Object, e As EventArgs) Handles Label_Update.Click
        NavigateWebURL("https://www.modlauncher.example/Apps/CoDWaWModLauncher/", "default")
    End Sub

    Private Sub Button_startCodMp_Click(sender As Object, e As EventArgs) Handles Button_startCodMp.Click
        RunCoD_mp()
    End Sub

    Private Sub Button_startCodSp_Click(sender As Object, e As EventArgs) Handles Button_startCodSp.Click
        RunCoD_sp()
    End Sub


    ' test working threaded chat
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FormChat.Show()
        FormChat.Activate()
    End Sub

    Private Sub ListBox_MapsArchivieFolders_DragDrop(sender As Object, e As DragEventArgs) Handles ListBox_MapsArchivieFolders.DragDrop
        ' par: first the destination path then we pass sender-e for the actual dragdrop function
        DragModToFolder(TextBox_MapsArchivie_Folder.Text, sender, e)
    End Sub

    ''' <summary>
    ''' Only file-drop data is accepted, and only as a copy; anything else shows the no-drop cursor.
    ''' </summary>
    Private Sub ListBox_MapsArchivieFolders_DragEnter(sender As Object, e As DragEventArgs) Handles ListBox_MapsArchivieFolders.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub ListBox_CodModsFolders_DragDrop(sender As Object, e As DragEventArgs) Handles ListBox_CodModsFolders.DragDrop
        ' par: first the destination path then we pass sender-e for the actual dragdrop function
        DragModToFolder(TextBox_CodMods_Folder.Text, sender, e)
    End Sub

    Private Sub ListBox_CodModsFolders_DragEnter(sender As Object, e As DragEventArgs) Handles ListBox_CodModsFolders.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Each dropped path that is a directory is installed through CopyNewMod, and dropped files are
    ''' ignored. Every installed folder queues its own rescan, and each one simply replaces the
    ''' pending request.
    ''' </summary>
    Public Sub DragModToFolder(destination_path As String, sender As Object, e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim paths As String() = e.Data.GetData(DataFormats.FileDrop)
            For Each path As String In paths
                If My.Computer.FileSystem.DirectoryExists(path) Then CopyNewMod(path, destination_path)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Refused while a scan is flagged. Otherwise the name is kept in modToDownload and
    ''' Exec_downloadMod is queued.
    ''' </summary>
    Public Sub DownloadMod(modName As String)
        If IsScanning = True Then Return
        modToDownload = modName
        Exec_Routine = Exec_downloadMod
        Timer_Exec_Routine.Interval = 250
        Timer_Exec_Routine.Enabled = True
        Timer_Exec_Routine.Start()
    End Sub

    ''' <summary>
    ''' Each tick reveals one more character of the message padded with 40 spaces. Once the shown
    ''' text reaches 75 characters, only its last 74 are kept, so the text scrolls left. For
    ''' example, a 100-character message gives a 140-character string, and at count 80 the label
    ''' shows characters 7 to 80. At count 140 the label and the count reset, so one pass takes 14
    ''' seconds at 100 ms per tick.
    ''' </summary>
    Private Sub Timer_motd_Tick(sender As Object, e As EventArgs) Handles Timer_motd.Tick
        Dim scrollText As String = motd_message & Space(40)
        Dim max_len As Integer = 75
        motd_char_count = motd_char_count + 1
        Label_motd.Text = Mid(scrollText, 1, motd_char_count)
        ' cut visible text if > max_len
        If Len(Label_motd.Text) >= max_len Then Label_motd.Text = Microsoft.VisualBasic.Right(Label_motd.Text, (max_len - 1))
        ' check for end
        If (motd_char_count = Len(scrollText)) Then
            ' reset string
            Label_motd.Text = ""
            motd_char_count = 0
        End If
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub CHATToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CHATToolStripMenuItem.Click
        FormChat.Show()
        FormChat.Activate()
    End Sub

    Private Sub ViewLicenseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewLicenseToolStripMenuItem.Click
        OpenLicenseFile()
    End Sub

    Private Sub ViewHelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewHelpToolStripMenuItem.Click
        OpenHelpFile()
    End Sub

    Private Sub ViewUpdateNotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewUpdateNotesToolStripMenuItem.Click
        OpenNewsFile()
    End Sub

    Private Sub CoDWaWMLWebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CoDWaWMLWebsiteToolStripMenuItem.Click
        NavigateWebURL("https://www.modlauncher.example/Apps/CoDWaWModLauncher/", "default")
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OpenModsUsageLogFile()
    End Sub

    Private Sub OpenDatabaseFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenDatabaseFolderToolStripMenuItem.Click
        FormModList.OpenDatabaseFolder()
    End Sub

    ''' <summary>
    ''' FormModList is shown first if its handle does not exist yet, so CreateMapList runs on a
    ''' created form.
    ''' </summary>
    Private Sub ShowMyFullMapsListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowMyFullMapsListToolStripMenuItem.Click
        If FormModList.IsHandleCreated = False Then FormModList.Show()
        FormModList.CreateMapList()
    End Sub

    Private Sub PlayedMapsListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlayedMapsListToolStripMenuItem.Click
        OpenModsUsageLogFile()
    End Sub

    Private Sub DownloadOurMapListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadOurMapListToolStripMenuItem.Click
        DownloadMapLink()
    End Sub

    Private Sub DownloadMapsImagesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadMapsImagesToolStripMenuItem.Click
        ' Same guard as above before GetAllImagesFromWeb is called.
        If FormModList.IsHandleCreated = False Then FormModList.Show()
        FormModList.GetAllImagesFromWeb()
    End Sub

    Private Sub MAPSDATABASEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MAPSDATABASEToolStripMenuItem.Click
        FormModList.Show()
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        CheckForUpdates()
    End Sub

    Private Sub ScanMapFoldersToolStripMenuItem_Click(sender As Object, e As EventArgs)
        PopulateListBoxes()
    End Sub

    Private Sub ScanMapFoldersToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs)
        SetStatusLabel(My.Resources.Strings.Tip_ButtonRefresh, 0)
    End Sub

    Private Sub ScanMapFoldersToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs)
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Private Sub ArchivieFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivieFolderToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Same as Button_RunFromArchivie: the archived mod is copied in for the session and removed
    ''' afterwards.
    ''' </summary>
    Private Sub RunSelectedMapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RunSelectedMapToolStripMenuItem.Click
        If ListBox_MapsArchivieFolders.SelectedItems.Count > 0 Then
            RunCoD(ListBox_MapsArchivieFolders.SelectedItem.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Same as Button_RunFromCodMods: the mod runs in place with nothing copied or removed.
    ''' </summary>
    Private Sub RunSelectedMapToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RunSelectedMapToolStripMenuItem1.Click
        If ListBox_CodModsFolders.SelectedItems.Count > 0 Then
            RunCoD(ListBox_CodModsFolders.SelectedItem.ToString, False)
        End If
    End Sub

    Private Sub ExploreFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExploreFolderToolStripMenuItem.Click
        OpenMapsArchivieFolder()
    End Sub

    Private Sub ExploreFolderToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExploreFolderToolStripMenuItem1.Click
        OpenCodModsFolder()
    End Sub

    Private Sub DeleteSelectedMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedMapsToolStripMenuItem.Click
        Delete_ArchiviedMap()
    End Sub

    Private Sub DeleteSelectedMapsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DeleteSelectedMapsToolStripMenuItem1.Click
        Delete_CodFolderMap()
    End Sub

    ''' <summary>
    ''' Calls BackupMod, which copies the selected mod from the game mods folder into the archive.
    ''' </summary>
    Private Sub PublishMapToCoDFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PublishMapToCoDFolderToolStripMenuItem.Click
        BackupMod()
    End Sub

    ''' <summary>
    ''' Calls CopyMod, which copies the selected archived mod into the game mods folder.
    ''' </summary>
    Private Sub ArchivieMapInArchivieFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivieMapInArchivieFolderToolStripMenuItem.Click
        CopyMod()
    End Sub

    Private Sub PublishAllMapsToCoDFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PublishAllMapsToCoDFolderToolStripMenuItem.Click
        BackupAllMods()
    End Sub

    Private Sub ArchivieAllMapsInArchivieFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivieAllMapsInArchivieFolderToolStripMenuItem.Click
        InstallAllMods()
    End Sub

    Private Sub InstallAMapInArchivieFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstallAMapInArchivieFolderToolStripMenuItem.Click
        InstallNewMod(TextBox_MapsArchivie_Folder.Text)
    End Sub

    Private Sub InstallaAMapInCoDFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InstallaAMapInCoDFolderToolStripMenuItem.Click
        InstallNewMod(TextBox_CodMods_Folder.Text)
    End Sub

    Private Sub StartCoDSinglePlayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StartCoDSinglePlayerToolStripMenuItem.Click
        RunCoD_sp()
    End Sub

    Private Sub StartCoDMultiplayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StartCoDMultiplayerToolStripMenuItem.Click
        RunCoD_mp()
    End Sub

    ''' <summary>
    ''' Queues the same rescan as Button_Refresh.
    ''' </summary>
    Private Sub ScansionaCartelleEAggiornaListeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScansionaCartelleEAggiornaListeToolStripMenuItem.Click
        PopulateListBoxes()
    End Sub

    Private Sub ScansionaCartelleEAggiornaListeToolStripMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles ScansionaCartelleEAggiornaListeToolStripMenuItem.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ButtonRefresh, 0)
    End Sub

    Private Sub ScansionaCartelleEAggiornaListeToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles ScansionaCartelleEAggiornaListeToolStripMenuItem.MouseLeave
        SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, 0)
    End Sub
End Class
