' Keeps a grid of maps and an editor panel in step with the map database, and handles the map
' image, a screenshot hotkey and status-bar tips. PopulateDataGridView_Maps reads every record in
' the chosen order, drops those that fail the search fields when a search is asked for, fills the
' grid, selects the first row and passes its name to GetSelectedModData. GetSelectedModData copies
' that record into CurrentMod and the editor controls. Saving runs the other way:
' SetSelectedModData copies the controls into CurrentMod, stores it, and updateCurrentModHud
' refreshes the matching grid row. The image, run and link code all read CurrentMod.
Imports System.Runtime.InteropServices

Partial Public Class FormModList
    Inherits Form

    ''' <summary>
    ''' Rebuilds the grid from scratch on each call. With search False every record is shown. With
    ''' search True a record is shown only if it passes every active filter.
    ''' </summary>
    Private Sub PopulateDataGridView_Maps(search As Boolean)
        Dim NomeMod As String

        ' The grid is emptied before the database read, so an empty result leaves it blank.
        DataGridView_Maps.Rows.Clear()

        ' The sort choice goes to the database as an order text: index 1 sorts by last visit,
        ' index 2 by visit count, and any other index, including -1 for no choice, sorts by name.
        If ComboBox_orderBy.SelectedIndex = 1 Then
            ModsArray = DatabaseTools.Db_GetListDatiMod(order:="ultima_visita asc")
        ElseIf ComboBox_orderBy.SelectedIndex = 2 Then
            ModsArray = DatabaseTools.Db_GetListDatiMod(order:="visite asc")
        Else
            ModsArray = DatabaseTools.Db_GetListDatiMod(order:="nome asc")
        End If

        ' On an empty result, PopulateListBoxes only schedules its timer routine and this method
        ' returns at once. The total label is then not updated and no row is selected.
        If ModsArray.Count = 0 Then
            PopulateListBoxes()
            Exit Sub
        End If

        ' Declared outside the loop and left True when search is False, so every record is added;
        ' with search True it is reset to True for each record.
        Dim keepMod As Boolean = True

        'scrolling maps from our array list.
        For x = 0 To ModsArray.Count - 1
            'getting map data
            Dim Dati_mods As Dati_mods = ModsArray.Item(x)

            'if search then we filter maps
            If search Then
                ' Each filter below can only clear keepMod, so the filters combine as AND. The one
                ' exception is the description check, which runs before the others and can only
                ' reverse a rejection made by the title check.
                keepMod = True

                ' filtering title
                If Me.TextBox_Search_Nome.Text.Length > 0 Then
                    ' Matching ignores case and looks for the trimmed search text anywhere in the
                    ' name or the title. InStr returns 0 when the text is not found, so <= 0 means
                    ' no match. For example, "Base" keeps a map named "mp_base2".
                    If InStr(LCase(Dati_mods.nome), LCase(Trim(Me.TextBox_Search_Nome.Text))) <= 0 And InStr(LCase(Dati_mods.titolo), LCase(Trim(Me.TextBox_Search_Nome.Text))) <= 0 Then
                        keepMod = False
                    End If

                    ' if not rejected yet and user wants to look inside descriptions, then...
                    If keepMod = False And Me.CheckBox_Search_Description.Checked Then
                        ' go on with description
                        If InStr(LCase(Dati_mods.descrizione), LCase(Trim(Me.TextBox_Search_Nome.Text))) > 0 Then
                            ' A description match restores a map that the name and title both
                            ' missed. It runs only when the description box is checked.
                            keepMod = True
                        End If
                    End If
                End If

                ' In each of these combos, index 0 means no filter. Any other index must equal the
                ' stored number exactly, so the items of each search combo must follow the stored
                ' codes in order. For example, index 2 in the door combo keeps only maps whose
                ' porte is 2.
                If Me.ComboBox_Search_Dimensione.SelectedIndex > 0 Then
                    If Dati_mods.dimensione <> Me.ComboBox_Search_Dimensione.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Porte.SelectedIndex > 0 Then
                    If Dati_mods.porte <> Me.ComboBox_Search_Porte.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Pozioni.SelectedIndex > 0 Then
                    If Dati_mods.pozioni <> Me.ComboBox_Search_Pozioni.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Difficolta.SelectedIndex > 0 Then
                    If Dati_mods.difficolta <> Me.ComboBox_Search_Difficolta.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Ambiente.SelectedIndex > 0 Then
                    If Dati_mods.ambiente <> Me.ComboBox_Search_Ambiente.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Bonus.SelectedIndex > 0 Then
                    If Dati_mods.bonus <> Me.ComboBox_Search_Bonus.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Teleport.SelectedIndex > 0 Then
                    If Dati_mods.teleport <> Me.ComboBox_Search_Teleport.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Miglioramento.SelectedIndex > 0 Then
                    If Dati_mods.miglioramento <> Me.ComboBox_Search_Miglioramento.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Armi_personalizzate.SelectedIndex > 0 Then
                    If Dati_mods.armi_personalizzate <> Me.ComboBox_Search_Armi_personalizzate.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Single_player.SelectedIndex > 0 Then
                    If Dati_mods.single_player <> Me.ComboBox_Search_Single_player.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Gun_mode.SelectedIndex > 0 Then
                    If Dati_mods.gun_mode <> Me.ComboBox_Search_Gun_mode.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Quest.SelectedIndex > 0 Then
                    If Dati_mods.quests <> Me.ComboBox_Search_Quest.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_End_game.SelectedIndex > 0 Then
                    If Dati_mods.end_game <> Me.ComboBox_Search_End_game.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Cassa.SelectedIndex > 0 Then
                    If Dati_mods.cassa <> Me.ComboBox_Search_Cassa.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Cani.SelectedIndex > 0 Then
                    If Dati_mods.cani <> Me.ComboBox_Search_Cani.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                If Me.ComboBox_Search_Soul_Box.SelectedIndex > 0 Then
                    If Dati_mods.soul_box <> Me.ComboBox_Search_Soul_Box.SelectedIndex Then
                        keepMod = False
                    End If
                End If

                ' With "new maps" checked, any map visited at least once is dropped, so only maps
                ' with visite = 0 remain.
                If Me.CheckBox_Show_New_Maps.Checked Then
                    If Dati_mods.visite > 0 Then
                        keepMod = False
                    End If
                End If

                ' With favorites checked, maps whose favorite is 0 are dropped. Any other stored
                ' value counts as a favorite here.
                If Me.CheckBox_Show_Favorite.Checked Then
                    If Dati_mods.favorite = 0 Then
                        keepMod = False
                    End If
                End If
            End If ' search

            'adding the map to list if shoud be depicted
            If keepMod = True Then
                ' Only the four list columns go into the grid. The rest of the record is read
                ' again from the database when the row is chosen.
                DataGridView_Maps_AddRow(Dati_mods.nome,
                                         Dati_mods.titolo,
                                         Dati_mods.visite,
                                         Dati_mods.ultima_visita)
            End If
        Next x


        ' The first row is selected and its record is loaded into the editor, so the editor always
        ' shows a map that is in the list.
        If Me.DataGridView_Maps.RowCount > 0 Then
            Me.DataGridView_Maps_SelectRowIndex(0)

            ' The name is read back from the selected row, which DataGridView_Maps_SelectRowIndex
            ' has just set, so the grid's selection must have taken effect by this point.
            NomeMod = Me.getModNameFromList()
            GetSelectedModData(NomeMod)

            SharedFunctions.SetLabelTextRightAligned(Me.Label_Num_Mods, My.Resources.Strings.Total & ": " & Me.DataGridView_Maps.Rows.Count)
        Else
            SharedFunctions.SetLabelTextRightAligned(Me.Label_Num_Mods, My.Resources.Strings.Total & ": 0")
        End If
    End Sub
    ''' <summary>
    ''' Wrapper used by the buttons and by SelectRandomMap; the flag chooses between the filtered
    ''' list and the full list.
    ''' </summary>
    Private Sub PopulateListBoxFromDb(search As Boolean)
        PopulateDataGridView_Maps(search)
    End Sub
    ''' <summary>
    ''' The values fill the grid's columns in the order map, title, visits, last visit.
    ''' updateCurrentModHud and getModNameFromList read these cells by the names "map", "title",
    ''' "visits" and "last_visit", so the column order and names must agree. The stored last-visit
    ''' text is converted by db2dateClass before display.
    ''' </summary>
    Private Sub DataGridView_Maps_AddRow(ByVal nome As String, ByVal titolo As String, ByVal visite As Integer, ByVal ultima_visita As String)
        DataGridView_Maps.Rows.Add(nome, titolo, visite, db2dateClass(ultima_visita))
    End Sub


    ' funzione per abilitare identificare eventi da tastiera (premere bottoni, combinazioni di bottoni, ecc...)
    Protected Overrides Sub WndProc(ByRef m As Windows.Forms.Message)
        ' WM_HOTKEY arrives for each hotkey registered to this window, and WParam carries the id
        ' passed to RegisterHotKey. Only SHOT_HOTKEY_ID starts a screenshot. The ids are compared
        ' as text.
        If m.Msg = WM_HOTKEY Then
            Dim eventId As String = m.WParam.ToString
            If eventId = SHOT_HOTKEY_ID.ToString Then
                MakeScreenshot()
            End If
        End If
        ' The base handler runs for every message, hotkey or not, so normal window processing
        ' continues.
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Registers Ctrl plus the key that hotkeyCodes maps from Form1.ShotHotkey. The registration is
    ''' bound to Me.Handle, so it needs the form's handle to exist, and it lasts until unregHotkey
    ''' is called with the same handle and id.
    ''' </summary>
    Private Sub regHotkey()
        RegisterHotKey(Me.Handle, SHOT_HOTKEY_ID, MOD_CONTROL, hotkeyCodes(Form1.ShotHotkey))
    End Sub

    Private Sub unregHotkey()
        UnregisterHotKey(Me.Handle, SHOT_HOTKEY_ID)
    End Sub


    Private Sub PopulateListBoxes()
        ' This does not reload the list itself. It only sets Exec_Routine to Exec_PopulateListBoxes
        ' and starts Timer_Exec_Routine, so nothing is reloaded before this returns.
        Exec_Routine = Exec_PopulateListBoxes
        Me.Timer_Exec_Routine.Enabled = True
        Me.Timer_Exec_Routine.Start()
    End Sub

    Public Sub updateCurrentModHud(nome As String)
        ' The map's row is updated from a fresh copy from the database; CurrentMod, the selected
        ' map, is replaced with it only when it is that map.
        Dim datiMod As Dati_mods = DatabaseTools.Db_GetDatiMod(nome)
        If CurrentMod.nome = nome Then CurrentMod = datiMod

        For i = 0 To Me.DataGridView_Maps.Rows.Count - 1
            If Me.DataGridView_Maps.Rows(i).Cells("map").Value IsNot Nothing Then
                If Me.DataGridView_Maps.Rows(i).Cells("map").Value.ToString = nome Then
                    Me.DataGridView_Maps.Rows(i).Cells("title").Value = datiMod.titolo
                    Me.DataGridView_Maps.Rows(i).Cells("visits").Value = datiMod.visite
                    Me.DataGridView_Maps.Rows(i).Cells("last_visit").Value = db2dateClass(datiMod.ultima_visita)
                    If CurrentMod.nome = nome Then SetLabelTextRightAligned(Label_Visite, My.Resources.Strings.Played & " " & CurrentMod.visite & " " & My.Resources.Strings.Times & ", " & db2data(CurrentMod.ultima_visita))
                    ' exit loop
                    Exit For
                End If
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Builds a record in memory without touching the database. It has id 0, the title equal to the
    ''' name, numeric flags and text fields zeroed or empty, and the current time as last visit,
    ''' converted by DateConvert_DateToDb.
    ''' </summary>
    Private Function GetDefaultModData(nome As String) As Dati_mods
        Dim Dati_mods As New Dati_mods
        Dati_mods.id = 0
        Dati_mods.nome = nome
        Dati_mods.titolo = nome
        Dati_mods.dimensione = 0
        Dati_mods.porte = 0
        Dati_mods.pozioni = 0
        Dati_mods.difficolta = 0
        Dati_mods.teleport = 0
        Dati_mods.miglioramento = 0
        Dati_mods.ambiente = 0
        Dati_mods.armi_personalizzate = 0
        Dati_mods.single_player = 0
        Dati_mods.gun_mode = 0
        Dati_mods.descrizione = ""
        Dati_mods.quests = 0
        Dati_mods.immagine = ""
        Dati_mods.mod_path = ""
        Dati_mods.visite = 0
        Dati_mods.bonus = 0
        Dati_mods.cani = 0
        Dati_mods.soul_box = 0
        Dati_mods.link = ""
        Dati_mods.ultima_visita = conversionTools.DateConvert_DateToDb(Now())

        Return Dati_mods
    End Function



    ''' <summary>
    ''' Replaces CurrentMod with a fresh database copy, so any unsaved edits to the previous map are
    ''' dropped. Each stored flag becomes a combo index directly, so a stored value outside a
    ''' combo's item range makes setting SelectedIndex throw.
    ''' </summary>
    Public Sub GetSelectedModData(nome As String)
        CurrentMod = DatabaseTools.Db_GetDatiMod(nome)

        Me.GroupBox_Mod_Data.Text = CurrentMod.nome
        Me.ComboBox_Dimensione.SelectedIndex = CurrentMod.dimensione
        Me.ComboBox_Porte.SelectedIndex = CurrentMod.porte
        Me.ComboBox_Pozioni.SelectedIndex = CurrentMod.pozioni
        Me.ComboBox_Difficolta.SelectedIndex = CurrentMod.difficolta
        Me.ComboBox_Ambiente.SelectedIndex = CurrentMod.ambiente
        Me.ComboBox_Bonus.SelectedIndex = CurrentMod.bonus
        Me.ComboBox_Teleport.SelectedIndex = CurrentMod.teleport
        Me.ComboBox_Miglioramento.SelectedIndex = CurrentMod.miglioramento

        Me.ComboBox_Armi_personalizzate.SelectedIndex = CurrentMod.armi_personalizzate
        Me.ComboBox_Single_player.SelectedIndex = CurrentMod.single_player
        Me.ComboBox_Gun_mode.SelectedIndex = CurrentMod.gun_mode
        Me.ComboBox_Quest.SelectedIndex = CurrentMod.quests
        Me.ComboBox_End_game.SelectedIndex = CurrentMod.end_game
        Me.ComboBox_Cassa.SelectedIndex = CurrentMod.cassa
        Me.ComboBox_Cani.SelectedIndex = CurrentMod.cani
        Me.ComboBox_Soul_Box.SelectedIndex = CurrentMod.soul_box
        Me.TextBox_Map_Link.Text = CurrentMod.link

        Me.TextBox_Descrizione.Text = CurrentMod.descrizione
        Me.TextBox_Titolo.Text = CurrentMod.titolo

        ' A stored favorite of 1 is the only value that checks the box.
        If CurrentMod.favorite = 1 Then
            Me.CheckBox_favorite.Checked = True
        Else
            Me.CheckBox_favorite.Checked = False
        End If

        ' Shows the visit count and the last visit, the latter formatted by db2data.
        SharedFunctions.SetLabelTextRightAligned(Me.Label_Visite, My.Resources.Strings.Played & " " & CurrentMod.visite & " " & My.Resources.Strings.Times & ", " & db2data(CurrentMod.ultima_visita))

        LogWriter.WriteDebug("GetSelectedModData() - CurrentMod.link=" & CurrentMod.link)

        ' The image, the link button and the audio recorder all read the CurrentMod just loaded,
        ' so they must come after the assignment above.
        SetModPictureBox()

        SetOpenMapLinkButton()

        SetupAudioRecorderCommands()
    End Sub

    ''' <summary>
    ''' The mirror of GetSelectedModData: each combo index is stored as the field's number, and the
    ''' text boxes give the description, title and link. The image field is not taken from the
    ''' controls; it keeps whatever SelectImage or RemoveModImage last put in CurrentMod, so those
    ''' changes are stored by this save.
    ''' </summary>
    Private Sub SetSelectedModData()
        CurrentMod.dimensione = Me.ComboBox_Dimensione.SelectedIndex
        CurrentMod.porte = Me.ComboBox_Porte.SelectedIndex
        CurrentMod.pozioni = Me.ComboBox_Pozioni.SelectedIndex
        CurrentMod.difficolta = Me.ComboBox_Difficolta.SelectedIndex
        CurrentMod.ambiente = Me.ComboBox_Ambiente.SelectedIndex
        CurrentMod.bonus = Me.ComboBox_Bonus.SelectedIndex
        CurrentMod.teleport = Me.ComboBox_Teleport.SelectedIndex
        CurrentMod.miglioramento = Me.ComboBox_Miglioramento.SelectedIndex

        CurrentMod.armi_personalizzate = Me.ComboBox_Armi_personalizzate.SelectedIndex
        CurrentMod.single_player = Me.ComboBox_Single_player.SelectedIndex
        CurrentMod.gun_mode = Me.ComboBox_Gun_mode.SelectedIndex
        CurrentMod.quests = Me.ComboBox_Quest.SelectedIndex
        CurrentMod.end_game = Me.ComboBox_End_game.SelectedIndex
        CurrentMod.cassa = Me.ComboBox_Cassa.SelectedIndex
        CurrentMod.cani = Me.ComboBox_Cani.SelectedIndex
        CurrentMod.soul_box = Me.ComboBox_Soul_Box.SelectedIndex
        CurrentMod.descrizione = Me.TextBox_Descrizione.Text
        CurrentMod.titolo = Me.TextBox_Titolo.Text
        CurrentMod.link = Me.TextBox_Map_Link.Text

        If Me.CheckBox_favorite.Checked = True Then
            CurrentMod.favorite = 1
        Else
            CurrentMod.favorite = 0
        End If

        LogWriter.WriteDebug("SetSelectedModData() - CurrentMod.link=" & CurrentMod.link)

        ' Stores CurrentMod, then updateCurrentModHud reads it back from the database to refresh
        ' its grid row and replace CurrentMod with the stored copy.
        DatabaseTools.Db_SetDatiMod(CurrentMod)
        updateCurrentModHud(CurrentMod.nome)
    End Sub

    ''' <summary>
    ''' Searches the grid rows for an exact, case-sensitive name match and selects the first one. It
    ''' returns False and leaves the selection unchanged when the map is not listed, for example
    ''' when a search has filtered it out.
    ''' </summary>
    Public Function SelectThisMap(ByVal map_name As String) As Boolean
        Dim index As Integer = -1

        For i = 0 To Me.DataGridView_Maps.Rows.Count - 1
            If Me.DataGridView_Maps.Rows(i).Cells("map").Value IsNot Nothing Then
                If Me.DataGridView_Maps.Rows(i).Cells("map").Value.ToString = map_name Then
                    index = i
                    Exit For
                End If
            End If
        Next i

        If index < 0 Then
            Return False
        End If

        Me.DataGridView_Maps_SelectRowIndex(index)
        Return True
    End Function

    ''' <summary>
    ''' Picks from the full, unfiltered list, because the reload ignores the search fields. The
    ''' reload also selects and loads row 0 first; that is then replaced by the random row.
    ''' </summary>
    Private Sub SelectRandomMap()
        Dim MyRandom As Random
        Dim random_index As Integer
        Dim maxRow As Integer
        Dim min As Integer

        ' refreshing our list


        PopulateListBoxFromDb(False)

        maxRow = Me.DataGridView_Maps.Rows.Count()
        ' An empty list leaves the selection as it was and returns without choosing.
        If maxRow = 0 Then Exit Sub

        min = 0

        MyRandom = New Random()
        ' Random.Next excludes its upper bound, so with 10 rows the index falls in 0 to 9.
        random_index = MyRandom.Next(min, maxRow)

        DataGridView_Maps_SelectRowIndex(random_index)
    End Sub

    ''' <summary>
    ''' An index past the end is clamped to the last row; for example, 12 with 10 rows becomes 9.
    ''' Zero and negative values are not clamped, so the grid needs at least one row and the index
    ''' must not be negative.
    ''' </summary>
    Public Sub DataGridView_Maps_SelectRowIndex(Optional ByVal index As Integer = 0)
        If index > 0 Then
            If index > Me.DataGridView_Maps.RowCount() - 1 Then
                index = Me.DataGridView_Maps.RowCount() - 1
            End If
        End If

        Me.DataGridView_Maps.ClearSelection()
        Me.DataGridView_Maps.Rows(index).Selected = True
        ' Making a cell of the row current, the third cell here, moves the grid's current position
        ' to the chosen row along with the selection.
        Me.DataGridView_Maps.CurrentCell = Me.DataGridView_Maps.Rows(index).Cells(2)
    End Sub

    Private Sub Button_Refresh_List_Click(sender As Object, e As EventArgs) Handles Button_Refresh_List.Click
        PopulateListBoxes()
    End Sub

    Private Sub ListBox_Mods_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_Mods.SelectedIndexChanged

    End Sub

    Private Sub ListBox_Mods_DoubleClick(sender As Object, e As EventArgs) Handles ListBox_Mods.DoubleClick

    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click
        SetSelectedModData()
    End Sub

    Private Sub Button_Search_Click(sender As Object, e As EventArgs) Handles Button_Search.Click
        PopulateListBoxFromDb(True)
    End Sub

    Private Sub Button_Search_Reset_Fields_Click(sender As Object, e As EventArgs) Handles Button_Search_Reset_Fields.Click
        Me.ResetSearchFields()
        PopulateListBoxFromDb(False)
    End Sub

    ''' <summary>
    ''' Greys the combo text when index 0, the "no filter" entry, is chosen, and turns it black for
    ''' any real value.
    ''' </summary>
    Private Sub Combobox_SetFirstRowColor(ByRef combo As ComboBox)
        If combo.SelectedIndex = 0 Then
            combo.ForeColor = Color.Gray
        Else
            combo.ForeColor = Color.Black
        End If
    End Sub

    Private Sub ComboBox_Search_Dimensione_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Dimensione.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Dimensione)
    End Sub

    Private Sub ComboBox_Search_Difficolta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Difficolta.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Difficolta)
    End Sub

    Private Sub ComboBox_Search_Ambiente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Ambiente.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Ambiente)
    End Sub

    Private Sub ComboBox_Search_Porte_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Porte.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Porte)
    End Sub

    Private Sub ComboBox_Search_Pozioni_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Pozioni.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Pozioni)
    End Sub

    Private Sub ComboBox_Search_Bonus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Bonus.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Bonus)
    End Sub

    Private Sub ComboBox_Search_Quest_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Quest.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Quest)
    End Sub

    Private Sub ComboBox_Search_End_game_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_End_game.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_End_game)
    End Sub

    Private Sub ComboBox_Search_Miglioramento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Miglioramento.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Miglioramento)
    End Sub

    Private Sub ComboBox_Search_Teleport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Teleport.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Teleport)
    End Sub

    Private Sub ComboBox_Search_Cassa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Cassa.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Cassa)
    End Sub

    Private Sub ComboBox_Search_Armi_personalizzate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Armi_personalizzate.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Armi_personalizzate)
    End Sub

    Private Sub ComboBox_Search_Single_player_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Single_player.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Single_player)
    End Sub

    Private Sub ComboBox_Search_Gun_mode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Gun_mode.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Gun_mode)
    End Sub

    Private Sub ComboBox_Search_Cani_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Cani.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Cani)
    End Sub

    Private Sub ComboBox_Search_Soul_Box_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Search_Soul_Box.SelectedIndexChanged
        Combobox_SetFirstRowColor(ComboBox_Search_Soul_Box)
    End Sub

    Private Sub Button_List_Run_Cod_Click(sender As Object, e As EventArgs) Handles Button_List_Run_Cod.Click
        RunSelectedMod()
    End Sub

    ''' <summary>
    ''' The map counts as a mod unless its stored folder equals Form1.GetCodModsFolder() exactly, as
    ''' text.
    ''' </summary>
    Public Sub RunSelectedMod()
        Dim isMod As Boolean = True

        ' verificarle runnando la mod originale
        If CurrentMod.mod_path = Form1.GetCodModsFolder() Then
            isMod = False
        End If

        ' The name passed to RunCoD comes from the selected grid row rather than from CurrentMod,
        ' so the two must refer to the same map.
        Dim modName As String = getModNameFromList()

        Form1.RunCoD(modName, isMod)
    End Sub

    Private Function getModNameFromList(Optional row As String = "") As String
        Dim nome As String
        ' Without a row the selected one is read: SelectedRows(0) must exist, so this throws when
        ' no row is selected.
        If row = "" Then
            nome = Me.DataGridView_Maps.SelectedRows(0).Cells("map").Value.ToString()
        Else
            ' A row given as text is turned into a number with CInt, so it must hold a valid row
            ' index.
            nome = Me.DataGridView_Maps.Rows(CInt(row)).Cells("map").Value.ToString()
        End If
        Return nome
    End Function

    Private Sub GroupBox_Mod_List_Enter(sender As Object, e As EventArgs) Handles GroupBox_Mod_List.Enter

    End Sub

    Private Sub Button_Open_Db_Folder_Click(sender As Object, e As EventArgs) Handles Button_Open_Db_Folder.Click
        OpenDatabaseFolder()
    End Sub

    ''' <summary>
    ''' Hover tips are written at priority 0, and leaving the control writes the default text at
    ''' STATUS_LABEL_PRIORITY_DEFAULT, which SetStatusLabel also treats as 0.
    ''' </summary>
    Private Sub Button_Open_Db_Folder_MouseEnter(sender As Object, e As EventArgs) Handles Button_Open_Db_Folder.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_DownloadAllScreenshots, 0)
    End Sub

    Private Sub Button_Open_Db_Folder_MouseLeave(sender As Object, e As EventArgs) Handles Button_Open_Db_Folder.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, STATUS_LABEL_PRIORITY_DEFAULT)
    End Sub

    Public Sub OpenDatabaseFolder()
        ' The path is wrapped in double quotes so that Explorer receives a folder name containing
        ' spaces as one argument.
        Process.Start("explorer.exe ", """" & docPath("database") & """")
    End Sub

    Private Sub SelectImage()
        ' preparing open file dialog 
        OpenFileDialog_Image.Filter = "Image Files (*.bmp, *.jpg, *.png, *.gif)|*.bmp;*.jpg;*.png;*.gif"
        OpenFileDialog_Image.FilterIndex = 1
        OpenFileDialog_Image.Multiselect = False

        ' Nothing happens unless the user confirms the dialog. On OK the file is copied, the
        ' picture is reloaded, and the alert window is shown for the duration.
        If OpenFileDialog_Image.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            If OpenFileDialog_Image.FileName Is Nothing Then
                Exit Sub
            End If

            AlertForm.setTitle(My.Resources.Strings.CopyingFiles)
            AlertForm.setHeaderMessage(OpenFileDialog_Image.FileName)
            AlertForm.enableCancelButton(False)
            AlertForm.ShowMe()

            Dim Split As String()
            Dim Extension As String = ""

            ' The extension is the text after the last dot; for example, "shot.final.png" gives
            ' "png".
            Split = Microsoft.VisualBasic.Split(OpenFileDialog_Image.FileName, ".")

            ' good to know it
            Extension = Split(Split.Length - 1)

            ' The image is stored as the map's name plus the chosen file's extension, so each map
            ' has one image file in the archive folder.
            CurrentMod.immagine = CurrentMod.nome & "." & Extension


            ' copying file to game folder
            Try
                ' The last argument allows overwriting, so choosing a new image replaces the map's
                ' earlier file with the same extension. A failed copy is only logged; the reload
                ' below then falls back to the default picture if the target file cannot be read.
                My.Computer.FileSystem.CopyFile(OpenFileDialog_Image.FileName, Form1.GetArchivieFolder() & CurrentMod.immagine, True)
            Catch ex As Exception
                LogWriter.WriteDebug("SetModPictureBox(), ERROR: " & ex.Message)
            End Try

            SetModPictureBox()

            ' The alert is hidden only on this path, after both the copy and the reload have
            ' finished.
            AlertForm.HideMe()
        End If
    End Sub

    Private Sub loadScreenshotToPictureBox(img As String)
        'the filestream is closed also when the image can't be read, so that image file is not locked
        Using fs As New System.IO.FileStream(img, IO.FileMode.Open, IO.FileAccess.Read)
            'clear previous image in picturebox
            Me.PictureBox_MapImage.Image = Nothing
            'load image from filestream
            Me.PictureBox_MapImage.Image = System.Drawing.Image.FromStream(fs)
        End Using
    End Sub

    ''' <summary>
    ''' Returns True only when the map's own image loads. When no image is set, or loading fails, it
    ''' shows the default picture and returns False.
    ''' </summary>
    Private Function SetModPictureBox() As Boolean
        Dim img As String

        'nothing set in DB
        If Len(CurrentMod.immagine) > 3 Then
            img = Form1.GetArchivieFolder() & CurrentMod.immagine
            Try
                loadScreenshotToPictureBox(img)
            Catch ex As Exception
                LogWriter.WriteDebug("SetModPictureBox(), ERROR: " & ex.Message)
                SetModPictureBoxBackground()
                Return False
            End Try
        Else
            SetModPictureBoxBackground()
            Return False
        End If

        Return True
    End Function

    Private Sub SetModPictureBoxBackground()
        Try
            ' The default picture is given as a relative path, so it is resolved against the
            ' process's current directory. A failure here is only logged, and the box is left
            ' empty.
            loadScreenshotToPictureBox("modImage.png")
        Catch ex As Exception
            LogWriter.WriteDebug("SetModPictureBoxBackground(), ERROR: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The field is cleared on CurrentMod only, and the image file stays in the archive folder. The
    ''' database keeps the old value until SetSelectedModData saves CurrentMod.
    ''' </summary>
    Private Sub RemoveModImage()
        SetModPictureBoxBackground()
        CurrentMod.immagine = ""
    End Sub

    Private Sub PictureBox_MapImage_Click(sender As Object, e As EventArgs) Handles PictureBox_MapImage.Click
        ' An empty image field opens the file picker; otherwise the stored image opens in
        ' FormImage. The field must not be Nothing here, since its Length is read.
        If CurrentMod.immagine.Length = 0 Then
            SelectImage()
        Else
            ZoomImage()
        End If
    End Sub

    Private Sub Label_Remove_Image_Click(sender As Object, e As EventArgs) Handles Label_Remove_Image.Click
        RemoveModImage()
    End Sub

    Private Sub ZoomImage()
        FormImage.ShowImage(Form1.GetArchivieFolder() & CurrentMod.immagine)
    End Sub

    ''' <summary>
    ''' Shows a status text only if its priority is at least that of the text already shown.
    ''' STATUS_LABEL_PRIORITY_DEFAULT is treated as 0 without lowering StatusPriority. Any other
    ''' negative priority is treated as 0 and also resets StatusPriority to 0, so it always gets
    ''' through. For example, after a priority 2 message, a priority 0 tip is refused, while a
    ''' priority -1 call replaces it.
    ''' </summary>
    Private Sub SetStatusLabel(ByVal statusText As String, ByVal priority As Integer)
        If priority = STATUS_LABEL_PRIORITY_DEFAULT Then
            priority = 0
        ElseIf priority < 0 Then
            priority = 0
            StatusPriority = 0
        End If


        ' lo scrivo solon se non sto già mostrando qualcosa di più importante
        If priority >= StatusPriority Then
            Me.Label_List_Status.Text = statusText
            StatusPriority = priority
        End If
    End Sub
    Private Sub PictureBox_MapImage_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox_MapImage.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_SelectImage, 0)
    End Sub

    Private Sub PictureBox_MapImage_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox_MapImage.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, STATUS_LABEL_PRIORITY_DEFAULT)
    End Sub

    Private Sub TextBox_Search_Nome_MouseEnter(sender As Object, e As EventArgs) Handles TextBox_Search_Nome.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_SearchText, 0)
    End Sub

    Private Sub TextBox_Search_Nome_MouseLeave(sender As Object, e As EventArgs) Handles TextBox_Search_Nome.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, STATUS_LABEL_PRIORITY_DEFAULT)
    End Sub

    Private Sub TextBox_Search_Nome_Search_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Search_Nome.KeyPress
        ' Enter starts a filtered search; marking the key as handled keeps the text box from
        ' processing the Enter character itself.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            PopulateListBoxFromDb(True)
        End If
    End Sub

    Private Sub ListBox_Mods_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListBox_Mods.KeyPress

    End Sub

    Private Sub Button_Refresh_List_MouseEnter(sender As Object, e As EventArgs) Handles Button_Refresh_List.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_RefreshList, STATUS_LABEL_PRIORITY_DEFAULT)
    End Sub

    Private Sub Button_Refresh_List_MouseLeave(sender As Object, e As EventArgs) Handles Button_Refresh_List.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, 0)
    End Sub

    Private Sub CheckBox_Show_New_Maps_MouseEnter(sender As Object, e As EventArgs) Handles CheckBox_Show_New_Maps.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ShowOnlyNewMaps, 0)
    End Sub

    Private Sub CheckBox_Show_New_Maps_MouseLeave(sender As Object, e As EventArgs) Handles CheckBox_Show_New_Maps.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, STATUS_LABEL_PRIORITY_DEFAULT)
    End Sub

    Private Sub CheckBox_Show_Favorite_MouseEnter(sender As Object, e As EventArgs) Handles CheckBox_Show_Favorite.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_ShowOnlyFavoriteMaps, 0)
    End Sub

    Private Sub CheckBox_Show_Favorite_MouseLeave(sender As Object, e As EventArgs) Handles CheckBox_Show_Favorite.MouseLeave
        SetStatusLabel(My.Resources.Strings.FormModList_DefaultStatusText, STATUS_LABEL_PRIORITY_DEFAULT)
    End Sub

    Private Sub Button_List_Map_Txt_Click(sender As Object, e As EventArgs) Handles Button_List_Map_Txt.Click
        CreateMapList()
    End Sub

    Private Sub Button_List_Map_Txt_MouseEnter(sender As Object, e As EventArgs) Handles Button_List_Map_Txt.MouseEnter
        SetStatusLabel(My.Resources.Strings.Tip_SearchText, 0)
    End Sub
End Class
