' Scans the archive folder and the CoD mods folder for mod subfolders, records each valid one in
' the database, and fills ModsArray and the maps grid from the stored records. A second job
' downloads a screenshot for every mod already in ModsArray, so it depends on the scan having run
' first. Both jobs start from a timer tick that disables the timer and picks one by Exec_Routine.
' Each job drives the AlertForm progress dialog, checking for cancel after each item behind a
' short Task.Delay that lets the UI handle the click.
Partial Public Class FormModList


    Private Async Function _PopulateListBoxes() As Task
        ' The progress maximum is the sum of both folder counts. Every folder steps the bar once,
        ' including invalid ones and duplicates, so 5 archive plus 3 CoD folders gives a maximum
        ' of 8, which is reached only if neither loop is cancelled.
        Dim allfolders As Integer = My.Computer.FileSystem.GetDirectories(Form1.GetArchivieFolder()).Count + My.Computer.FileSystem.GetDirectories(Form1.GetCodModsFolder()).Count

        AlertForm.setTitle(My.Resources.Strings.ScanningMods)
        AlertForm.setHeaderMessage(My.Resources.Strings.CreatingDatabase)
        AlertForm.setMaxValue(allfolders)
        AlertForm.enableCancelButton(True)
        AlertForm.ShowMe()

        ModsArray.Clear()
        DataGridView_Maps.Rows.Clear()
        ' Called before either loop, so its database change happens before any path this scan
        ' writes.
        Call Db_SetDatiModPathToNull()

        Dim fileName As String
        ' The Try covers only the archive loop: an exception ends the archive scan early, but the
        ' CoD folder scan below still runs.
        Try
            For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Form1.GetArchivieFolder())

                fileName = GetFileNameFromPath(foundFolder)
                AlertForm.setInfoMessage(fileName)

                If (CheckIsValidModFolder(foundFolder)) Then
                    ' Aggiungo la mod all'array e al database

                    Dim modData As Dati_mods = GetDefaultModData(fileName)
                    modData.mod_path = Form1.GetArchivieFolder()
                    ' An id of zero or less is taken as "not in the database", which sends the
                    ' record to an insert instead of an update.
                    modData.id = Db_CheckIfModExists(fileName)

                    Dim imageExtension As String = CheckIfMapImageExists(modData.mod_path, fileName)
                    ' Comparing a String with Nothing in VB treats Nothing as an empty string, so
                    ' an empty extension also counts as no image.
                    If (imageExtension <> Nothing) Then
                        modData.immagine = fileName & "." & imageExtension
                    End If

                    If (modData.id <= 0) Then
                        Call Db_SetDatiMod(modData)
                    Else
                        Call Db_UpdateDatiModPathAndImage(modData.id, modData.mod_path, modData.immagine)
                    End If

                    ' Leggo tutti i dati upgrade, login, visite
                    modData = Db_GetDatiMod(fileName)

                    ModsArray.Add(modData)
                    DataGridView_Maps_AddRow(modData.nome, modData.titolo, modData.visite, modData.ultima_visita)
                End If

                AlertForm.incrementValue(1)

                ' Await perchè bisogna aspettare che finisca di eseguire questo thread prima di continuare...
                Await Task.Delay(10)

                ' Exit For leaves only the archive loop. The CoD loop below still starts and
                ' checks cancel only after finishing its first folder.
                If (AlertForm.isCancelOperation) Then Exit For
            Next
        Catch err As Exception
            LogWriter.WriteDebug("_PopulateListBoxes(), ERROR: " & err.Message)
        End Try


        ' Scansiono anche la root directory delle mods di CoD
        For Each foundFolder As String In My.Computer.FileSystem.GetDirectories(Form1.GetCodModsFolder())

            Dim bIsValidMod As Boolean = True
            fileName = GetFileNameFromPath(foundFolder)
            AlertForm.setInfoMessage(fileName)

            ' A CoD folder whose name matches a mod already listed from the archive is skipped, so
            ' the archive entry wins for duplicate names.
            For index = 0 To ModsArray.Count - 1
                Dim modsData As Dati_mods = CType(ModsArray(index), Dati_mods)

                If (fileName = modsData.nome) Then
                    bIsValidMod = False
                    Exit For
                End If
            Next

            If bIsValidMod Then
                ' Aggiungo la mod all'array e al database

                Dim modData As Dati_mods = GetDefaultModData(fileName)
                modData.mod_path = Form1.GetCodModsFolder()
                modData.id = Db_CheckIfModExists(fileName)

                ' Pictures are kept in the archive folder, for the maps of both folders.
                Dim imageExtension As String = CheckIfMapImageExists(Form1.GetArchivieFolder(), fileName)
                If (imageExtension <> Nothing) Then
                    modData.immagine = fileName & "." & imageExtension
                End If

                If (modData.id <= 0) Then
                    Call Db_SetDatiMod(modData)
                Else
                    Call Db_UpdateDatiModPathAndImage(modData.id, Form1.GetCodModsFolder(), modData.immagine)
                End If

                ' As in the archive loop, the row shows the stored title, visits and last visit.
                modData = Db_GetDatiMod(fileName)

                ModsArray.Add(modData)
                DataGridView_Maps_AddRow(modData.nome, modData.titolo, modData.visite, modData.ultima_visita)
            End If

            AlertForm.incrementValue(1)

            ' Await perchè bisogna aspettare che finisca di eseguire questo thread prima di continuare...
            Await Task.Delay(10)

            If (AlertForm.isCancelOperation) Then Exit For
        Next

        ' Salvo quante cartelle esistono nella root mod folder e dentro codmods
        Call CountAndSaveModsFoldersNumber()

        ' Seleziono la prima riga
        If (DataGridView_Maps.Rows.Count > 0) Then

            DataGridView_Maps_SelectRowIndex(0)
            SetLabelTextRightAligned(Label_Num_Mods, My.Resources.Strings.Total & ": " & DataGridView_Maps.Rows.Count)
        Else
            SetLabelTextRightAligned(Label_Num_Mods, My.Resources.Strings.Total & ": 0")
        End If

        AlertForm.HideMe()
    End Function

    Private Async Sub Timer_Exec_Routine_Tick(sender As Object, e As EventArgs) Handles Timer_Exec_Routine.Tick
        ' The timer is switched off first because the awaits below return control to the message
        ' loop, where another tick could otherwise start a second run.
        Timer_Exec_Routine.Enabled = False

        Select Case Exec_Routine
            Case Exec_PopulateListBoxes
                Await _PopulateListBoxes()
            Case Exec_GetAllImagesFromWeb
                Await _GetAllImagesFromWeb()
        End Select
    End Sub

    Private Async Function _GetAllImagesFromWeb() As Task
        ' With no network the job does nothing, and no dialog is shown.
        If My.Computer.Network.IsAvailable Then

            AlertForm.setTitle(My.Resources.Strings.Downloading)
            AlertForm.enableCancelButton(True)
            AlertForm.setMaxValue(ModsArray.Count)
            AlertForm.ShowMe()

            Dim file_path As String = docPath("scrlist.txt")
            ' The list file is overwritten with a header. Each successful download is then
            ' appended to it, and the file is opened at the end even if the user cancelled.
            My.Computer.FileSystem.WriteAllText(file_path, "=== Downloaded Screenshots ===" & vbNewLine & vbNewLine, False)

            For index = 0 To ModsArray.Count - 1
                Dim modsData As Dati_mods = CType(ModsArray(index), Dati_mods)

                Await Task.Delay(10)

                If (AlertForm.isCancelOperation) Then Exit For

                Try
                    AlertForm.setHeaderMessage(modsData.nome & ".jpg ....")

                    ' The paths are joined by plain concatenation, so the archive folder string
                    ' must already end with a separator. The download has a 3000 ms timeout and
                    ' overwrites any existing file. On failure, the catch logs the error, and the
                    ' mod's image name and database row stay unchanged.
                    My.Computer.Network.DownloadFile("https://www.mapimages.example/Apps/CoDWaWModLauncher/map_images/" & modsData.nome & ".jpg", Form1.GetArchivieFolder() & modsData.nome & ".jpg", Nothing, Nothing, False, 3000, True)
                    modsData.immagine = modsData.nome & ".jpg"

                    Call Db_UpdateDatiModImage(modsData.nome, modsData.immagine)
                    My.Computer.FileSystem.WriteAllText(file_path, "- " & modsData.immagine & vbNewLine, True)

                    ' Salvo le modifiche nell'arraylist
                    ModsArray(index) = modsData
                Catch err As Exception
                    LogWriter.WriteDebug("GetAllImagesFromWeb(), ERROR looking file " & modsData.nome & ".jpg: " & err.Message)
                End Try

                AlertForm.incrementValue(1)
            Next

            AlertForm.HideMe()

            ' The path is wrapped in quotes so that paths containing spaces reach Notepad as a
            ' single argument.
            Diagnostics.Process.Start("notepad.exe ", """" & file_path & """")
        End If
    End Function


End Class
