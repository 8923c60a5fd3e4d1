' Prepares the map list window each time it loads and releases its hotkeys when it closes. The
' load handler localizes the controls, fills every attribute combo box, and then builds a search
' combo box from each one by copying its entries behind a new first element. The order matters:
' each source combo must be filled before it is copied, and each search combo must have items
' before ResetSearchFields selects index 0. After the grid is formatted and the search reset, the
' map list is filled and hotkeys registered, and FormModList_FormClosing undoes the registration.
Partial Public Class FormModList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs top to bottom once per load, and later steps depend on earlier ones, so reorder with
    ''' care.
    ''' </summary>
    Private Sub FormModList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The timer starts disabled with a 250 ms tick, so nothing fires during setup, and it
        ' ticks four times a second once something enables it.
        Timer_Exec_Routine.Enabled = False
        Timer_Exec_Routine.Interval = 250

        Label_Map_Link_Open.Visible = False

        ' The English default pass runs first and the current-language pass runs second, so the
        ' language chosen in Form1 is applied after the default.
        ResourceTools.SetDefaultCulture(Controls, ResourceTools.GetCultureString("English"))
        ResourceTools.SetLanguage(Controls, Form1.getCurrentLanguageString())

        ' Both labels start as a single space rather than empty, through the same right-aligning
        ' helper used for their later values.
        SharedFunctions.SetLabelTextRightAligned(Label_Visite, " ")
        SharedFunctions.SetLabelTextRightAligned(Label_Num_Mods, " ")

        ' The menu item and the checkbox both mirror Form1.AutoScanMaps, so the two controls start
        ' in agreement.
        AutscanNewMapsToolStripMenuItem.Checked = Form1.AutoScanMaps
        CheckBox_Enable_Autoscan.Checked = Form1.AutoScanMaps

        ' Each attribute combo is filled here before the SetSearchCombobox calls below copy it,
        ' and those copies start from each combo's second item.
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Dimensione, {My.Resources.Arrays.Dimensione_small, My.Resources.Arrays.Dimensione_normal, My.Resources.Arrays.Dimensione_big, My.Resources.Arrays.Dimensione_very_big}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Porte, {My.Resources.Arrays.Porte_less, My.Resources.Arrays.Porte_normal, My.Resources.Arrays.Porte_many}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Pozioni, {My.Resources.Arrays.Pozioni_no, My.Resources.Arrays.Pozioni_normal, My.Resources.Arrays.Pozioni_many}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Difficolta, {My.Resources.Arrays.Difficolta_easy, My.Resources.Arrays.Difficolta_normal, My.Resources.Arrays.Difficolta_hard, My.Resources.Arrays.Difficolta_hell}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Ambiente, {My.Resources.Arrays.Ambiente_historical,
                                                                        My.Resources.Arrays.Ambiente_modern,
                                                                        My.Resources.Arrays.Ambiente_city,
                                                                        My.Resources.Arrays.Ambiente_house,
                                                                        My.Resources.Arrays.Ambiente_psychedelic,
                                                                        My.Resources.Arrays.Ambiente_christmas,
                                                                        My.Resources.Arrays.Ambiente_egypt,
                                                                        My.Resources.Arrays.Ambiente_game,
                                                                        My.Resources.Arrays.Ambiente_swamp,
                                                                        My.Resources.Arrays.Ambiente_deserto,
                                                                        My.Resources.Arrays.Ambiente_other,
                                                                        My.Resources.Arrays.Ambiente_hospital,
                                                                        My.Resources.Arrays.Ambiente_cemetery,
                                                                        My.Resources.Arrays.Ambiente_future,
                                                                        My.Resources.Arrays.Ambiente_fabbrica,
                                                                        My.Resources.Arrays.Ambiente_campagna,
                                                                        My.Resources.Arrays.Ambiente_fabbricati_con_esterno,
                                                                        My.Resources.Arrays.Ambiente_torre,
                                                                        My.Resources.Arrays.Ambiente_fognature,
                                                                        My.Resources.Arrays.Ambiente_mappa_cod,
                                                                        My.Resources.Arrays.Ambiente_mappa_css,
                                                                        My.Resources.Arrays.Ambiente_astronave,
                                                                        My.Resources.Arrays.Ambiente_isola,
                                                                        My.Resources.Arrays.Ambiente_nave,
                                                                        My.Resources.Arrays.Ambiente_caserma,
                                                                        My.Resources.Arrays.Ambiente_cucina,
                                                                        My.Resources.Arrays.Ambiente_fantascienza,
                                                                        My.Resources.Arrays.Ambiente_fast_food,
                                                                        My.Resources.Arrays.Ambiente_guerra_mondiale,
                                                                        My.Resources.Arrays.Ambiente_manga,
                                                                        My.Resources.Arrays.Ambiente_manicomio,
                                                                        My.Resources.Arrays.Ambiente_pirati,
                                                                        My.Resources.Arrays.Ambiente_supereroi,
                                                                        My.Resources.Arrays.Ambiente_mostri,
                                                                        My.Resources.Arrays.Ambiente_western,
                                                                        My.Resources.Arrays.Ambiente_foresta,
                                                                        My.Resources.Arrays.Ambiente_fantasy,
                                                                        My.Resources.Arrays.Ambiente_movie}, True, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Bonus, {My.Resources.Arrays.Bonus_no, My.Resources.Arrays.Bonus_normal, My.Resources.Arrays.Bonus_many}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Teleport, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Miglioramento, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Armi_personalizzate, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Single_player, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Gun_mode, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Quest, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_End_game, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Cassa, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Cani, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)
        SharedFunctions.setComboBoxFromStringArray(ComboBox_Soul_Box, {My.Resources.Arrays.No, My.Resources.Arrays.Si}, False, My.Resources.Arrays.SelezionaOpzione)

        ' The sort options go in as name, date and visits, so index 0 is by name, 1 by date and 2
        ' by visits.
        ComboBox_orderBy.Items.Add(My.Resources.Strings.OrderByName)
        ComboBox_orderBy.Items.Add(My.Resources.Strings.OrderByDate)
        ComboBox_orderBy.Items.Add(My.Resources.Strings.OrderByVisits)

        ComboBox_orderBy.SelectedIndex = 0

        ' The edit fields and the favorite box start blank, so no map's details are shown until
        ' one is picked.
        TextBox_Descrizione.Text = ""
        TextBox_Titolo.Text = ""
        TextBox_Map_Link.Text = ""

        CheckBox_favorite.Checked = False

        ' One entry is added per element of hotkeys, in array order, so a combo index equals the
        ' array index.
        For i As Integer = 0 To hotkeys.Length - 1
            ComboBox_shot_hotkey.Items.Add(hotkeys(i))
        Next
        ' Form1.ShotHotkey is used directly as an index, so it must lie from 0 to hotkeys.Length -
        ' 1, or setting SelectedIndex throws ArgumentOutOfRangeException.
        ComboBox_shot_hotkey.SelectedIndex = Form1.ShotHotkey

        ComboBox_shot_method.Items.Add(My.Resources.Strings.Mode_FullScreen)
        ComboBox_shot_method.Items.Add(My.Resources.Strings.Mode_Window)
        ' Form1.ShotMethod is an index into the two items just added: 0 is full screen and 1 is
        ' window.
        ComboBox_shot_method.SelectedIndex = Form1.ShotMethod

        ' Each call fills the search twin of an edit combo. For example, if ComboBox_Porte holds
        ' four items, ComboBox_Search_Porte gets the Porte resource string plus the source's items
        ' 1 to 3, so it also holds four.
        SetSearchCombobox(ComboBox_Dimensione, ComboBox_Search_Dimensione, My.Resources.Arrays.Dimensione)
        SetSearchCombobox(ComboBox_Porte, ComboBox_Search_Porte, My.Resources.Arrays.Porte)
        SetSearchCombobox(ComboBox_Pozioni, ComboBox_Search_Pozioni, My.Resources.Arrays.Pozioni)
        SetSearchCombobox(ComboBox_Difficolta, ComboBox_Search_Difficolta, My.Resources.Arrays.Difficolta)
        SetSearchCombobox(ComboBox_Ambiente, ComboBox_Search_Ambiente, My.Resources.Arrays.Ambiente)
        SetSearchCombobox(ComboBox_Bonus, ComboBox_Search_Bonus, My.Resources.Arrays.Bonus)
        SetSearchCombobox(ComboBox_Teleport, ComboBox_Search_Teleport, My.Resources.Arrays.Teleport)
        SetSearchCombobox(ComboBox_Miglioramento, ComboBox_Search_Miglioramento, My.Resources.Arrays.Miglioramento)
        SetSearchCombobox(ComboBox_Armi_personalizzate, ComboBox_Search_Armi_personalizzate, My.Resources.Arrays.Armi_personalizzate)
        SetSearchCombobox(ComboBox_Single_player, ComboBox_Search_Single_player, My.Resources.Arrays.Single_player)
        SetSearchCombobox(ComboBox_Gun_mode, ComboBox_Search_Gun_mode, My.Resources.Arrays.Gun_mode)
        SetSearchCombobox(ComboBox_Quest, ComboBox_Search_Quest, My.Resources.Arrays.Quest)
        SetSearchCombobox(ComboBox_End_game, ComboBox_Search_End_game, My.Resources.Arrays.End_game)
        SetSearchCombobox(ComboBox_Cassa, ComboBox_Search_Cassa, My.Resources.Arrays.Cassa)
        SetSearchCombobox(ComboBox_Cani, ComboBox_Search_Cani, My.Resources.Arrays.Cani)
        SetSearchCombobox(ComboBox_Soul_Box, ComboBox_Search_Soul_Box, My.Resources.Arrays.Soul_Box)

        ' Runs before the list is populated, so the named columns must already exist on the grid
        ' at this point.
        DataGridView_Maps_setup()

        ' The search combos are reset only after SetSearchCombobox has given each one at least one
        ' item. Then the map list is filled from the database, and the hotkeys are registered
        ' last, to be released again in FormModList_FormClosing.
        ResetSearchFields()

        'lista delle mappe
        PopulateListBoxFromDb(False)

        'Setta le hotkey
        regHotkey()

    End Sub

    ''' <summary>
    ''' Applies display settings by column name. A name the grid lacks returns Nothing from Columns
    ''' and the property access throws, so renaming a column means updating it here as well.
    ''' </summary>
    Private Sub DataGridView_Maps_setup()
        ' A click selects the whole row, so each selection stands for one complete map record.
        DataGridView_Maps.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        'nascondo il campo della mappa
        DataGridView_Maps.Columns("map").Visible = False

        'formatto la data
        DataGridView_Maps.Columns("last_visit").DefaultCellStyle.Format = "dd.MM.yyyy"

        ' "D" is the plain integer format, so a count such as 1234 is shown as 1234 with no group
        ' separators.
        DataGridView_Maps.Columns("visits").DefaultCellStyle.Format = "D"
    End Sub

    ''' <summary>
    ''' Unregisters the hotkeys that the load handler registered, so they are released when this
    ''' window closes.
    ''' </summary>
    Private Sub FormModList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        unregHotkey()
    End Sub

    'setta le opzioni della combobox drop down per la search box
    Private Sub SetSearchCombobox(ByRef source As ComboBox, ByRef target As ComboBox, firstElement As String)
        ' firstElement always becomes index 0, so the target has at least one item even if the
        ' source is empty. This is what lets ResetSearchFields select index 0 safely.
        target.Items.Add(firstElement)
        ' The source's item 0 is skipped and replaced by firstElement above. If the source has one
        ' item or none, the loop does not run and the target holds only firstElement.
        For i As Integer = 1 To source.Items.Count - 1
            target.Items.Add(source.Items(i).ToString)
        Next
    End Sub

    'imposta a valori default i parametri di ricerca
    Private Sub ResetSearchFields()
        ' Index 0 is the firstElement entry added by SetSearchCombobox, so every search combo
        ' returns to its first resource string. This must run after those combos are filled, or
        ' setting the index throws.
        ComboBox_Search_Dimensione.SelectedIndex = 0
        ComboBox_Search_Porte.SelectedIndex = 0
        ComboBox_Search_Pozioni.SelectedIndex = 0
        ComboBox_Search_Difficolta.SelectedIndex = 0
        ComboBox_Search_Ambiente.SelectedIndex = 0
        ComboBox_Search_Bonus.SelectedIndex = 0
        ComboBox_Search_Teleport.SelectedIndex = 0
        ComboBox_Search_Miglioramento.SelectedIndex = 0
        ComboBox_Search_Armi_personalizzate.SelectedIndex = 0
        ComboBox_Search_Single_player.SelectedIndex = 0
        ComboBox_Search_Gun_mode.SelectedIndex = 0
        ComboBox_Search_Quest.SelectedIndex = 0
        ComboBox_Search_End_game.SelectedIndex = 0
        ComboBox_Search_Cassa.SelectedIndex = 0
        ComboBox_Search_Cani.SelectedIndex = 0
        ComboBox_Search_Soul_Box.SelectedIndex = 0

        ' The name filter is cleared together with the combos, so a reset leaves no search
        ' criterion set.
        TextBox_Search_Nome.Text = ""
    End Sub

End Class
