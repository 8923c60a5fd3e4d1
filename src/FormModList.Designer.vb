Partial Class FormModList
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormModList))
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ListBox_Mods = New System.Windows.Forms.ListBox()
        Me.Label_Num_Mods = New System.Windows.Forms.Label()
        Me.Timer_Exec_Routine = New System.Windows.Forms.Timer(Me.components)
        Me.ComboBox_Dimensione = New System.Windows.Forms.ComboBox()
        Me.Button_Refresh_List = New System.Windows.Forms.Button()
        Me.Label_Dimensione = New System.Windows.Forms.Label()
        Me.Label_Porte = New System.Windows.Forms.Label()
        Me.ComboBox_Porte = New System.Windows.Forms.ComboBox()
        Me.Label_Pozioni = New System.Windows.Forms.Label()
        Me.ComboBox_Pozioni = New System.Windows.Forms.ComboBox()
        Me.Label_Bonus = New System.Windows.Forms.Label()
        Me.ComboBox_Bonus = New System.Windows.Forms.ComboBox()
        Me.Label_Difficolta = New System.Windows.Forms.Label()
        Me.ComboBox_Difficolta = New System.Windows.Forms.ComboBox()
        Me.Label_Teleport = New System.Windows.Forms.Label()
        Me.ComboBox_Teleport = New System.Windows.Forms.ComboBox()
        Me.Label_Miglioramento = New System.Windows.Forms.Label()
        Me.ComboBox_Miglioramento = New System.Windows.Forms.ComboBox()
        Me.Label_Ambiente = New System.Windows.Forms.Label()
        Me.ComboBox_Ambiente = New System.Windows.Forms.ComboBox()
        Me.Label_Armi_personalizzate = New System.Windows.Forms.Label()
        Me.ComboBox_Armi_personalizzate = New System.Windows.Forms.ComboBox()
        Me.Label_Single_player = New System.Windows.Forms.Label()
        Me.ComboBox_Single_player = New System.Windows.Forms.ComboBox()
        Me.Label_Gun_mode = New System.Windows.Forms.Label()
        Me.ComboBox_Gun_mode = New System.Windows.Forms.ComboBox()
        Me.Label_Descrizione = New System.Windows.Forms.Label()
        Me.TextBox_Descrizione = New System.Windows.Forms.TextBox()
        Me.Label_Quest = New System.Windows.Forms.Label()
        Me.ComboBox_Quest = New System.Windows.Forms.ComboBox()
        Me.Label_End_game = New System.Windows.Forms.Label()
        Me.ComboBox_End_game = New System.Windows.Forms.ComboBox()
        Me.Label_Cassa = New System.Windows.Forms.Label()
        Me.ComboBox_Cassa = New System.Windows.Forms.ComboBox()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.TextBox_Titolo = New System.Windows.Forms.TextBox()
        Me.GroupBox_Mod_List = New System.Windows.Forms.GroupBox()
        Me.CheckBox_ShowMapName = New System.Windows.Forms.CheckBox()
        Me.DataGridView_Maps = New System.Windows.Forms.DataGridView()
        Me.Button_Random_Map = New System.Windows.Forms.Button()
        Me.Button_List_Run_Cod = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_Download_Map_links = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox_Enable_Autoscan = New System.Windows.Forms.CheckBox()
        Me.ComboBox_orderBy = New System.Windows.Forms.ComboBox()
        Me.Button_Download_All_Screenshots = New System.Windows.Forms.Button()
        Me.Button_Open_Db_Folder = New System.Windows.Forms.Button()
        Me.Button_List_Map_Txt = New System.Windows.Forms.Button()
        Me.GroupBox_Mod_Data = New System.Windows.Forms.GroupBox()
        Me.CheckBox_favorite = New System.Windows.Forms.CheckBox()
        Me.GroupBox_screenshot = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_shot_hotkey = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_shot_method = New System.Windows.Forms.ComboBox()
        Me.Button_Stop_Audio = New System.Windows.Forms.Button()
        Me.Label_Recording = New System.Windows.Forms.Label()
        Me.Button_Play_Audio = New System.Windows.Forms.Button()
        Me.Button_Rec_Audio = New System.Windows.Forms.Button()
        Me.Label_Map_Link_Open = New System.Windows.Forms.Label()
        Me.Label_Map_Link = New System.Windows.Forms.Label()
        Me.TextBox_Map_Link = New System.Windows.Forms.TextBox()
        Me.ComboBox_Soul_Box = New System.Windows.Forms.ComboBox()
        Me.Label_soul_box = New System.Windows.Forms.Label()
        Me.Label_Find_Image = New System.Windows.Forms.Label()
        Me.Label_Remove_Image = New System.Windows.Forms.Label()
        Me.PictureBox_MapImage = New System.Windows.Forms.PictureBox()
        Me.Label_Visite = New System.Windows.Forms.Label()
        Me.ComboBox_Cani = New System.Windows.Forms.ComboBox()
        Me.Label_Cani = New System.Windows.Forms.Label()
        Me.GroupBox_Search = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Show_Favorite = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Search_Soul_Box = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Search_Description = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Show_New_Maps = New System.Windows.Forms.CheckBox()
        Me.Button_Search_Reset_Fields = New System.Windows.Forms.Button()
        Me.ComboBox_Search_Cani = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Gun_mode = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Single_player = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Armi_personalizzate = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Cassa = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Teleport = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Miglioramento = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_End_game = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Quest = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Bonus = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Pozioni = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Porte = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Ambiente = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Difficolta = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Search_Dimensione = New System.Windows.Forms.ComboBox()
        Me.Button_Search = New System.Windows.Forms.Button()
        Me.Label_Search_Nome = New System.Windows.Forms.Label()
        Me.TextBox_Search_Nome = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog_Image = New System.Windows.Forms.OpenFileDialog()
        Me.Label_List_Status = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MAPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunSelectedMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCurrentMapDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScanMapsUpdateListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutscanNewMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadOurMapListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadMapsImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDatabaseFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMyFullMapsListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayedMapsListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CHATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewLicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewUpdateNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoDWaWMLWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.map = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.visits = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.last_visit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox_Mod_List.SuspendLayout()
        CType(Me.DataGridView_Maps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_Mod_Data.SuspendLayout()
        Me.GroupBox_screenshot.SuspendLayout()
        CType(Me.PictureBox_MapImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Search.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ListBox_Mods
        '
        Me.ListBox_Mods.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.ListBox_Mods, "ListBox_Mods")
        Me.ListBox_Mods.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListBox_Mods.FormattingEnabled = True
        Me.ListBox_Mods.Name = "ListBox_Mods"
        '
        'Label_Num_Mods
        '
        resources.ApplyResources(Me.Label_Num_Mods, "Label_Num_Mods")
        Me.Label_Num_Mods.ForeColor = System.Drawing.Color.Blue
        Me.Label_Num_Mods.Name = "Label_Num_Mods"
        '
        'ComboBox_Dimensione
        '
        Me.ComboBox_Dimensione.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Dimensione, "ComboBox_Dimensione")
        Me.ComboBox_Dimensione.Name = "ComboBox_Dimensione"
        '
        'Button_Refresh_List
        '
        resources.ApplyResources(Me.Button_Refresh_List, "Button_Refresh_List")
        Me.Button_Refresh_List.Name = "Button_Refresh_List"
        Me.Button_Refresh_List.UseVisualStyleBackColor = True
        '
        'Label_Dimensione
        '
        resources.ApplyResources(Me.Label_Dimensione, "Label_Dimensione")
        Me.Label_Dimensione.Name = "Label_Dimensione"
        '
        'Label_Porte
        '
        resources.ApplyResources(Me.Label_Porte, "Label_Porte")
        Me.Label_Porte.Name = "Label_Porte"
        '
        'ComboBox_Porte
        '
        Me.ComboBox_Porte.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Porte, "ComboBox_Porte")
        Me.ComboBox_Porte.Name = "ComboBox_Porte"
        '
        'Label_Pozioni
        '
        resources.ApplyResources(Me.Label_Pozioni, "Label_Pozioni")
        Me.Label_Pozioni.Name = "Label_Pozioni"
        '
        'ComboBox_Pozioni
        '
        Me.ComboBox_Pozioni.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Pozioni, "ComboBox_Pozioni")
        Me.ComboBox_Pozioni.Name = "ComboBox_Pozioni"
        '
        'Label_Bonus
        '
        resources.ApplyResources(Me.Label_Bonus, "Label_Bonus")
        Me.Label_Bonus.Name = "Label_Bonus"
        '
        'ComboBox_Bonus
        '
        Me.ComboBox_Bonus.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Bonus, "ComboBox_Bonus")
        Me.ComboBox_Bonus.Name = "ComboBox_Bonus"
        '
        'Label_Difficolta
        '
        resources.ApplyResources(Me.Label_Difficolta, "Label_Difficolta")
        Me.Label_Difficolta.Name = "Label_Difficolta"
        '
        'ComboBox_Difficolta
        '
        Me.ComboBox_Difficolta.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Difficolta, "ComboBox_Difficolta")
        Me.ComboBox_Difficolta.Name = "ComboBox_Difficolta"
        '
        'Label_Teleport
        '
        resources.ApplyResources(Me.Label_Teleport, "Label_Teleport")
        Me.Label_Teleport.Name = "Label_Teleport"
        '
        'ComboBox_Teleport
        '
        Me.ComboBox_Teleport.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Teleport, "ComboBox_Teleport")
        Me.ComboBox_Teleport.Name = "ComboBox_Teleport"
        '
        'Label_Miglioramento
        '
        resources.ApplyResources(Me.Label_Miglioramento, "Label_Miglioramento")
        Me.Label_Miglioramento.Name = "Label_Miglioramento"
        '
        'ComboBox_Miglioramento
        '
        Me.ComboBox_Miglioramento.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Miglioramento, "ComboBox_Miglioramento")
        Me.ComboBox_Miglioramento.Name = "ComboBox_Miglioramento"
        '
        'Label_Ambiente
        '
        resources.ApplyResources(Me.Label_Ambiente, "Label_Ambiente")
        Me.Label_Ambiente.Name = "Label_Ambiente"
        '
        'ComboBox_Ambiente
        '
        Me.ComboBox_Ambiente.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Ambiente, "ComboBox_Ambiente")
        Me.ComboBox_Ambiente.Name = "ComboBox_Ambiente"
        '
        'Label_Armi_personalizzate
        '
        resources.ApplyResources(Me.Label_Armi_personalizzate, "Label_Armi_personalizzate")
        Me.Label_Armi_personalizzate.Name = "Label_Armi_personalizzate"
        '
        'ComboBox_Armi_personalizzate
        '
        Me.ComboBox_Armi_personalizzate.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Armi_personalizzate, "ComboBox_Armi_personalizzate")
        Me.ComboBox_Armi_personalizzate.Name = "ComboBox_Armi_personalizzate"
        '
        'Label_Single_player
        '
        resources.ApplyResources(Me.Label_Single_player, "Label_Single_player")
        Me.Label_Single_player.Name = "Label_Single_player"
        '
        'ComboBox_Single_player
        '
        Me.ComboBox_Single_player.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Single_player, "ComboBox_Single_player")
        Me.ComboBox_Single_player.Name = "ComboBox_Single_player"
        '
        'Label_Gun_mode
        '
        resources.ApplyResources(Me.Label_Gun_mode, "Label_Gun_mode")
        Me.Label_Gun_mode.Name = "Label_Gun_mode"
        '
        'ComboBox_Gun_mode
        '
        Me.ComboBox_Gun_mode.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Gun_mode, "ComboBox_Gun_mode")
        Me.ComboBox_Gun_mode.Name = "ComboBox_Gun_mode"
        '
        'Label_Descrizione
        '
        resources.ApplyResources(Me.Label_Descrizione, "Label_Descrizione")
        Me.Label_Descrizione.Name = "Label_Descrizione"
        '
        'TextBox_Descrizione
        '
        resources.ApplyResources(Me.TextBox_Descrizione, "TextBox_Descrizione")
        Me.TextBox_Descrizione.Name = "TextBox_Descrizione"
        '
        'Label_Quest
        '
        resources.ApplyResources(Me.Label_Quest, "Label_Quest")
        Me.Label_Quest.Name = "Label_Quest"
        '
        'ComboBox_Quest
        '
        Me.ComboBox_Quest.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Quest, "ComboBox_Quest")
        Me.ComboBox_Quest.Name = "ComboBox_Quest"
        '
        'Label_End_game
        '
        resources.ApplyResources(Me.Label_End_game, "Label_End_game")
        Me.Label_End_game.Name = "Label_End_game"
        '
        'ComboBox_End_game
        '
        Me.ComboBox_End_game.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_End_game, "ComboBox_End_game")
        Me.ComboBox_End_game.Name = "ComboBox_End_game"
        '
        'Label_Cassa
        '
        resources.ApplyResources(Me.Label_Cassa, "Label_Cassa")
        Me.Label_Cassa.Name = "Label_Cassa"
        '
        'ComboBox_Cassa
        '
        Me.ComboBox_Cassa.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Cassa, "ComboBox_Cassa")
        Me.ComboBox_Cassa.Name = "ComboBox_Cassa"
        '
        'Button_Save
        '
        resources.ApplyResources(Me.Button_Save, "Button_Save")
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'TextBox_Titolo
        '
        Me.TextBox_Titolo.BackColor = System.Drawing.SystemColors.Info
        resources.ApplyResources(Me.TextBox_Titolo, "TextBox_Titolo")
        Me.TextBox_Titolo.ForeColor = System.Drawing.SystemColors.Highlight
        Me.TextBox_Titolo.Name = "TextBox_Titolo"
        '
        'GroupBox_Mod_List
        '
        Me.GroupBox_Mod_List.Controls.Add(Me.CheckBox_ShowMapName)
        Me.GroupBox_Mod_List.Controls.Add(Me.DataGridView_Maps)
        Me.GroupBox_Mod_List.Controls.Add(Me.Button_Random_Map)
        Me.GroupBox_Mod_List.Controls.Add(Me.Label_Num_Mods)
        Me.GroupBox_Mod_List.Controls.Add(Me.Button_List_Run_Cod)
        resources.ApplyResources(Me.GroupBox_Mod_List, "GroupBox_Mod_List")
        Me.GroupBox_Mod_List.Name = "GroupBox_Mod_List"
        Me.GroupBox_Mod_List.TabStop = False
        '
        'CheckBox_ShowMapName
        '
        resources.ApplyResources(Me.CheckBox_ShowMapName, "CheckBox_ShowMapName")
        Me.CheckBox_ShowMapName.ForeColor = System.Drawing.Color.White
        Me.CheckBox_ShowMapName.Name = "CheckBox_ShowMapName"
        Me.CheckBox_ShowMapName.UseVisualStyleBackColor = True
        '
        'DataGridView_Maps
        '
        Me.DataGridView_Maps.AllowUserToAddRows = False
        Me.DataGridView_Maps.AllowUserToDeleteRows = False
        Me.DataGridView_Maps.AllowUserToOrderColumns = True
        Me.DataGridView_Maps.AllowUserToResizeRows = False
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Info
        Me.DataGridView_Maps.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridView_Maps.BackgroundColor = System.Drawing.SystemColors.Info
        Me.DataGridView_Maps.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Maps.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView_Maps.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Maps.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridView_Maps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Maps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.map, Me.title, Me.visits, Me.last_visit})
        Me.DataGridView_Maps.EnableHeadersVisualStyles = False
        resources.ApplyResources(Me.DataGridView_Maps, "DataGridView_Maps")
        Me.DataGridView_Maps.MultiSelect = False
        Me.DataGridView_Maps.Name = "DataGridView_Maps"
        Me.DataGridView_Maps.ReadOnly = True
        Me.DataGridView_Maps.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DataGridView_Maps.RowHeadersVisible = False
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Info
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.Color.Gold
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DataGridView_Maps.RowsDefaultCellStyle = DataGridViewCellStyle31
        '
        'Button_Random_Map
        '
        Me.Button_Random_Map.BackColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.Button_Random_Map, "Button_Random_Map")
        Me.Button_Random_Map.Name = "Button_Random_Map"
        Me.Button_Random_Map.UseVisualStyleBackColor = False
        '
        'Button_List_Run_Cod
        '
        Me.Button_List_Run_Cod.BackColor = System.Drawing.Color.OliveDrab
        resources.ApplyResources(Me.Button_List_Run_Cod, "Button_List_Run_Cod")
        Me.Button_List_Run_Cod.Name = "Button_List_Run_Cod"
        Me.Button_List_Run_Cod.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_Refresh_List)
        Me.GroupBox1.Controls.Add(Me.Button_Download_Map_links)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Enable_Autoscan)
        Me.GroupBox1.Controls.Add(Me.ComboBox_orderBy)
        Me.GroupBox1.Controls.Add(Me.Button_Download_All_Screenshots)
        Me.GroupBox1.Controls.Add(Me.Button_Open_Db_Folder)
        Me.GroupBox1.Controls.Add(Me.Button_List_Map_Txt)
        Me.GroupBox1.Controls.Add(Me.ListBox_Mods)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Button_Download_Map_links
        '
        resources.ApplyResources(Me.Button_Download_Map_links, "Button_Download_Map_links")
        Me.Button_Download_Map_links.Name = "Button_Download_Map_links"
        Me.Button_Download_Map_links.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'CheckBox_Enable_Autoscan
        '
        resources.ApplyResources(Me.CheckBox_Enable_Autoscan, "CheckBox_Enable_Autoscan")
        Me.CheckBox_Enable_Autoscan.Name = "CheckBox_Enable_Autoscan"
        Me.CheckBox_Enable_Autoscan.UseVisualStyleBackColor = True
        '
        'ComboBox_orderBy
        '
        Me.ComboBox_orderBy.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_orderBy, "ComboBox_orderBy")
        Me.ComboBox_orderBy.Name = "ComboBox_orderBy"
        '
        'Button_Download_All_Screenshots
        '
        resources.ApplyResources(Me.Button_Download_All_Screenshots, "Button_Download_All_Screenshots")
        Me.Button_Download_All_Screenshots.Name = "Button_Download_All_Screenshots"
        Me.Button_Download_All_Screenshots.UseVisualStyleBackColor = True
        '
        'Button_Open_Db_Folder
        '
        resources.ApplyResources(Me.Button_Open_Db_Folder, "Button_Open_Db_Folder")
        Me.Button_Open_Db_Folder.Name = "Button_Open_Db_Folder"
        Me.Button_Open_Db_Folder.UseVisualStyleBackColor = True
        '
        'Button_List_Map_Txt
        '
        resources.ApplyResources(Me.Button_List_Map_Txt, "Button_List_Map_Txt")
        Me.Button_List_Map_Txt.Name = "Button_List_Map_Txt"
        Me.Button_List_Map_Txt.UseVisualStyleBackColor = True
        '
        'GroupBox_Mod_Data
        '
        Me.GroupBox_Mod_Data.Controls.Add(Me.CheckBox_favorite)
        Me.GroupBox_Mod_Data.Controls.Add(Me.GroupBox_screenshot)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Button_Stop_Audio)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Recording)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Button_Play_Audio)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Button_Rec_Audio)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Map_Link_Open)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Map_Link)
        Me.GroupBox_Mod_Data.Controls.Add(Me.TextBox_Map_Link)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Soul_Box)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_soul_box)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Find_Image)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Remove_Image)
        Me.GroupBox_Mod_Data.Controls.Add(Me.PictureBox_MapImage)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Visite)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Cani)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Cani)
        Me.GroupBox_Mod_Data.Controls.Add(Me.TextBox_Titolo)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Dimensione)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Dimensione)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Descrizione)
        Me.GroupBox_Mod_Data.Controls.Add(Me.TextBox_Descrizione)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_End_game)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_End_game)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Gun_mode)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Quest)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Gun_mode)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Single_player)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Quest)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Armi_personalizzate)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Single_player)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Armi_personalizzate)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Button_Save)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Porte)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Porte)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Cassa)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Pozioni)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Cassa)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Pozioni)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Miglioramento)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Bonus)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Bonus)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Miglioramento)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Difficolta)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Difficolta)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Teleport)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Teleport)
        Me.GroupBox_Mod_Data.Controls.Add(Me.Label_Ambiente)
        Me.GroupBox_Mod_Data.Controls.Add(Me.ComboBox_Ambiente)
        resources.ApplyResources(Me.GroupBox_Mod_Data, "GroupBox_Mod_Data")
        Me.GroupBox_Mod_Data.Name = "GroupBox_Mod_Data"
        Me.GroupBox_Mod_Data.TabStop = False
        '
        'CheckBox_favorite
        '
        resources.ApplyResources(Me.CheckBox_favorite, "CheckBox_favorite")
        Me.CheckBox_favorite.ForeColor = System.Drawing.Color.Yellow
        Me.CheckBox_favorite.Name = "CheckBox_favorite"
        Me.CheckBox_favorite.UseVisualStyleBackColor = True
        '
        'GroupBox_screenshot
        '
        Me.GroupBox_screenshot.Controls.Add(Me.Label3)
        Me.GroupBox_screenshot.Controls.Add(Me.Button1)
        Me.GroupBox_screenshot.Controls.Add(Me.Label1)
        Me.GroupBox_screenshot.Controls.Add(Me.ComboBox_shot_hotkey)
        Me.GroupBox_screenshot.Controls.Add(Me.Label2)
        Me.GroupBox_screenshot.Controls.Add(Me.ComboBox_shot_method)
        Me.GroupBox_screenshot.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox_screenshot, "GroupBox_screenshot")
        Me.GroupBox_screenshot.Name = "GroupBox_screenshot"
        Me.GroupBox_screenshot.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'ComboBox_shot_hotkey
        '
        Me.ComboBox_shot_hotkey.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_shot_hotkey, "ComboBox_shot_hotkey")
        Me.ComboBox_shot_hotkey.Name = "ComboBox_shot_hotkey"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'ComboBox_shot_method
        '
        Me.ComboBox_shot_method.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_shot_method, "ComboBox_shot_method")
        Me.ComboBox_shot_method.Name = "ComboBox_shot_method"
        '
        'Button_Stop_Audio
        '
        resources.ApplyResources(Me.Button_Stop_Audio, "Button_Stop_Audio")
        Me.Button_Stop_Audio.Name = "Button_Stop_Audio"
        Me.Button_Stop_Audio.UseVisualStyleBackColor = True
        '
        'Label_Recording
        '
        resources.ApplyResources(Me.Label_Recording, "Label_Recording")
        Me.Label_Recording.BackColor = System.Drawing.Color.White
        Me.Label_Recording.ForeColor = System.Drawing.Color.Red
        Me.Label_Recording.Name = "Label_Recording"
        '
        'Button_Play_Audio
        '
        Me.Button_Play_Audio.BackgroundImage = My.Resources.Resources.ico_play
        resources.ApplyResources(Me.Button_Play_Audio, "Button_Play_Audio")
        Me.Button_Play_Audio.Name = "Button_Play_Audio"
        Me.Button_Play_Audio.UseVisualStyleBackColor = True
        '
        'Button_Rec_Audio
        '
        Me.Button_Rec_Audio.BackgroundImage = My.Resources.Resources.ico_rec
        resources.ApplyResources(Me.Button_Rec_Audio, "Button_Rec_Audio")
        Me.Button_Rec_Audio.Name = "Button_Rec_Audio"
        Me.Button_Rec_Audio.UseVisualStyleBackColor = True
        '
        'Label_Map_Link_Open
        '
        resources.ApplyResources(Me.Label_Map_Link_Open, "Label_Map_Link_Open")
        Me.Label_Map_Link_Open.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Map_Link_Open.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label_Map_Link_Open.Name = "Label_Map_Link_Open"
        '
        'Label_Map_Link
        '
        resources.ApplyResources(Me.Label_Map_Link, "Label_Map_Link")
        Me.Label_Map_Link.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label_Map_Link.Name = "Label_Map_Link"
        '
        'TextBox_Map_Link
        '
        resources.ApplyResources(Me.TextBox_Map_Link, "TextBox_Map_Link")
        Me.TextBox_Map_Link.Name = "TextBox_Map_Link"
        '
        'ComboBox_Soul_Box
        '
        Me.ComboBox_Soul_Box.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Soul_Box, "ComboBox_Soul_Box")
        Me.ComboBox_Soul_Box.Name = "ComboBox_Soul_Box"
        '
        'Label_soul_box
        '
        resources.ApplyResources(Me.Label_soul_box, "Label_soul_box")
        Me.Label_soul_box.Name = "Label_soul_box"
        '
        'Label_Find_Image
        '
        resources.ApplyResources(Me.Label_Find_Image, "Label_Find_Image")
        Me.Label_Find_Image.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Find_Image.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label_Find_Image.Name = "Label_Find_Image"
        '
        'Label_Remove_Image
        '
        resources.ApplyResources(Me.Label_Remove_Image, "Label_Remove_Image")
        Me.Label_Remove_Image.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Remove_Image.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label_Remove_Image.Name = "Label_Remove_Image"
        '
        'PictureBox_MapImage
        '
        Me.PictureBox_MapImage.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_MapImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_MapImage.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PictureBox_MapImage, "PictureBox_MapImage")
        Me.PictureBox_MapImage.Name = "PictureBox_MapImage"
        Me.PictureBox_MapImage.TabStop = False
        '
        'Label_Visite
        '
        resources.ApplyResources(Me.Label_Visite, "Label_Visite")
        Me.Label_Visite.ForeColor = System.Drawing.Color.Blue
        Me.Label_Visite.Name = "Label_Visite"
        '
        'ComboBox_Cani
        '
        Me.ComboBox_Cani.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Cani, "ComboBox_Cani")
        Me.ComboBox_Cani.Name = "ComboBox_Cani"
        '
        'Label_Cani
        '
        resources.ApplyResources(Me.Label_Cani, "Label_Cani")
        Me.Label_Cani.Name = "Label_Cani"
        '
        'GroupBox_Search
        '
        Me.GroupBox_Search.Controls.Add(Me.CheckBox_Show_Favorite)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Soul_Box)
        Me.GroupBox_Search.Controls.Add(Me.CheckBox_Search_Description)
        Me.GroupBox_Search.Controls.Add(Me.CheckBox_Show_New_Maps)
        Me.GroupBox_Search.Controls.Add(Me.Button_Search_Reset_Fields)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Cani)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Gun_mode)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Single_player)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Armi_personalizzate)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Cassa)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Teleport)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Miglioramento)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_End_game)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Quest)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Bonus)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Pozioni)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Porte)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Ambiente)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Difficolta)
        Me.GroupBox_Search.Controls.Add(Me.ComboBox_Search_Dimensione)
        Me.GroupBox_Search.Controls.Add(Me.Button_Search)
        Me.GroupBox_Search.Controls.Add(Me.Label_Search_Nome)
        Me.GroupBox_Search.Controls.Add(Me.TextBox_Search_Nome)
        resources.ApplyResources(Me.GroupBox_Search, "GroupBox_Search")
        Me.GroupBox_Search.Name = "GroupBox_Search"
        Me.GroupBox_Search.TabStop = False
        '
        'CheckBox_Show_Favorite
        '
        resources.ApplyResources(Me.CheckBox_Show_Favorite, "CheckBox_Show_Favorite")
        Me.CheckBox_Show_Favorite.Name = "CheckBox_Show_Favorite"
        Me.CheckBox_Show_Favorite.UseVisualStyleBackColor = True
        '
        'ComboBox_Search_Soul_Box
        '
        resources.ApplyResources(Me.ComboBox_Search_Soul_Box, "ComboBox_Search_Soul_Box")
        Me.ComboBox_Search_Soul_Box.FormattingEnabled = True
        Me.ComboBox_Search_Soul_Box.Name = "ComboBox_Search_Soul_Box"
        '
        'CheckBox_Search_Description
        '
        resources.ApplyResources(Me.CheckBox_Search_Description, "CheckBox_Search_Description")
        Me.CheckBox_Search_Description.Name = "CheckBox_Search_Description"
        Me.CheckBox_Search_Description.UseVisualStyleBackColor = True
        '
        'CheckBox_Show_New_Maps
        '
        resources.ApplyResources(Me.CheckBox_Show_New_Maps, "CheckBox_Show_New_Maps")
        Me.CheckBox_Show_New_Maps.Name = "CheckBox_Show_New_Maps"
        Me.CheckBox_Show_New_Maps.UseVisualStyleBackColor = True
        '
        'Button_Search_Reset_Fields
        '
        resources.ApplyResources(Me.Button_Search_Reset_Fields, "Button_Search_Reset_Fields")
        Me.Button_Search_Reset_Fields.Name = "Button_Search_Reset_Fields"
        Me.Button_Search_Reset_Fields.UseVisualStyleBackColor = True
        '
        'ComboBox_Search_Cani
        '
        resources.ApplyResources(Me.ComboBox_Search_Cani, "ComboBox_Search_Cani")
        Me.ComboBox_Search_Cani.FormattingEnabled = True
        Me.ComboBox_Search_Cani.Name = "ComboBox_Search_Cani"
        '
        'ComboBox_Search_Gun_mode
        '
        resources.ApplyResources(Me.ComboBox_Search_Gun_mode, "ComboBox_Search_Gun_mode")
        Me.ComboBox_Search_Gun_mode.FormattingEnabled = True
        Me.ComboBox_Search_Gun_mode.Name = "ComboBox_Search_Gun_mode"
        '
        'ComboBox_Search_Single_player
        '
        resources.ApplyResources(Me.ComboBox_Search_Single_player, "ComboBox_Search_Single_player")
        Me.ComboBox_Search_Single_player.FormattingEnabled = True
        Me.ComboBox_Search_Single_player.Name = "ComboBox_Search_Single_player"
        '
        'ComboBox_Search_Armi_personalizzate
        '
        resources.ApplyResources(Me.ComboBox_Search_Armi_personalizzate, "ComboBox_Search_Armi_personalizzate")
        Me.ComboBox_Search_Armi_personalizzate.FormattingEnabled = True
        Me.ComboBox_Search_Armi_personalizzate.Name = "ComboBox_Search_Armi_personalizzate"
        '
        'ComboBox_Search_Cassa
        '
        resources.ApplyResources(Me.ComboBox_Search_Cassa, "ComboBox_Search_Cassa")
        Me.ComboBox_Search_Cassa.FormattingEnabled = True
        Me.ComboBox_Search_Cassa.Name = "ComboBox_Search_Cassa"
        '
        'ComboBox_Search_Teleport
        '
        resources.ApplyResources(Me.ComboBox_Search_Teleport, "ComboBox_Search_Teleport")
        Me.ComboBox_Search_Teleport.FormattingEnabled = True
        Me.ComboBox_Search_Teleport.Name = "ComboBox_Search_Teleport"
        '
        'ComboBox_Search_Miglioramento
        '
        resources.ApplyResources(Me.ComboBox_Search_Miglioramento, "ComboBox_Search_Miglioramento")
        Me.ComboBox_Search_Miglioramento.FormattingEnabled = True
        Me.ComboBox_Search_Miglioramento.Name = "ComboBox_Search_Miglioramento"
        '
        'ComboBox_Search_End_game
        '
        resources.ApplyResources(Me.ComboBox_Search_End_game, "ComboBox_Search_End_game")
        Me.ComboBox_Search_End_game.FormattingEnabled = True
        Me.ComboBox_Search_End_game.Name = "ComboBox_Search_End_game"
        '
        'ComboBox_Search_Quest
        '
        resources.ApplyResources(Me.ComboBox_Search_Quest, "ComboBox_Search_Quest")
        Me.ComboBox_Search_Quest.FormattingEnabled = True
        Me.ComboBox_Search_Quest.Name = "ComboBox_Search_Quest"
        '
        'ComboBox_Search_Bonus
        '
        resources.ApplyResources(Me.ComboBox_Search_Bonus, "ComboBox_Search_Bonus")
        Me.ComboBox_Search_Bonus.FormattingEnabled = True
        Me.ComboBox_Search_Bonus.Name = "ComboBox_Search_Bonus"
        '
        'ComboBox_Search_Pozioni
        '
        resources.ApplyResources(Me.ComboBox_Search_Pozioni, "ComboBox_Search_Pozioni")
        Me.ComboBox_Search_Pozioni.FormattingEnabled = True
        Me.ComboBox_Search_Pozioni.Name = "ComboBox_Search_Pozioni"
        '
        'ComboBox_Search_Porte
        '
        resources.ApplyResources(Me.ComboBox_Search_Porte, "ComboBox_Search_Porte")
        Me.ComboBox_Search_Porte.FormattingEnabled = True
        Me.ComboBox_Search_Porte.Name = "ComboBox_Search_Porte"
        '
        'ComboBox_Search_Ambiente
        '
        resources.ApplyResources(Me.ComboBox_Search_Ambiente, "ComboBox_Search_Ambiente")
        Me.ComboBox_Search_Ambiente.FormattingEnabled = True
        Me.ComboBox_Search_Ambiente.Name = "ComboBox_Search_Ambiente"
        '
        'ComboBox_Search_Difficolta
        '
        resources.ApplyResources(Me.ComboBox_Search_Difficolta, "ComboBox_Search_Difficolta")
        Me.ComboBox_Search_Difficolta.FormattingEnabled = True
        Me.ComboBox_Search_Difficolta.Name = "ComboBox_Search_Difficolta"
        '
        'ComboBox_Search_Dimensione
        '
        resources.ApplyResources(Me.ComboBox_Search_Dimensione, "ComboBox_Search_Dimensione")
        Me.ComboBox_Search_Dimensione.FormattingEnabled = True
        Me.ComboBox_Search_Dimensione.Name = "ComboBox_Search_Dimensione"
        '
        'Button_Search
        '
        resources.ApplyResources(Me.Button_Search, "Button_Search")
        Me.Button_Search.Name = "Button_Search"
        Me.Button_Search.UseVisualStyleBackColor = True
        '
        'Label_Search_Nome
        '
        resources.ApplyResources(Me.Label_Search_Nome, "Label_Search_Nome")
        Me.Label_Search_Nome.Name = "Label_Search_Nome"
        '
        'TextBox_Search_Nome
        '
        Me.TextBox_Search_Nome.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.TextBox_Search_Nome, "TextBox_Search_Nome")
        Me.TextBox_Search_Nome.Name = "TextBox_Search_Nome"
        '
        'OpenFileDialog_Image
        '
        Me.OpenFileDialog_Image.FileName = "OpenFileDialog_Image"
        '
        'Label_List_Status
        '
        Me.Label_List_Status.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label_List_Status, "Label_List_Status")
        Me.Label_List_Status.ForeColor = System.Drawing.Color.White
        Me.Label_List_Status.Name = "Label_List_Status"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Silver
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MAPSToolStripMenuItem, Me.DownloadToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.CHATToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'MAPSToolStripMenuItem
        '
        Me.MAPSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunSelectedMapToolStripMenuItem, Me.SaveCurrentMapDataToolStripMenuItem, Me.ScanMapsUpdateListToolStripMenuItem, Me.AutscanNewMapsToolStripMenuItem})
        Me.MAPSToolStripMenuItem.Name = "MAPSToolStripMenuItem"
        resources.ApplyResources(Me.MAPSToolStripMenuItem, "MAPSToolStripMenuItem")
        '
        'RunSelectedMapToolStripMenuItem
        '
        Me.RunSelectedMapToolStripMenuItem.Name = "RunSelectedMapToolStripMenuItem"
        resources.ApplyResources(Me.RunSelectedMapToolStripMenuItem, "RunSelectedMapToolStripMenuItem")
        '
        'SaveCurrentMapDataToolStripMenuItem
        '
        Me.SaveCurrentMapDataToolStripMenuItem.Name = "SaveCurrentMapDataToolStripMenuItem"
        resources.ApplyResources(Me.SaveCurrentMapDataToolStripMenuItem, "SaveCurrentMapDataToolStripMenuItem")
        '
        'ScanMapsUpdateListToolStripMenuItem
        '
        Me.ScanMapsUpdateListToolStripMenuItem.Name = "ScanMapsUpdateListToolStripMenuItem"
        resources.ApplyResources(Me.ScanMapsUpdateListToolStripMenuItem, "ScanMapsUpdateListToolStripMenuItem")
        '
        'AutscanNewMapsToolStripMenuItem
        '
        Me.AutscanNewMapsToolStripMenuItem.CheckOnClick = True
        Me.AutscanNewMapsToolStripMenuItem.Name = "AutscanNewMapsToolStripMenuItem"
        resources.ApplyResources(Me.AutscanNewMapsToolStripMenuItem, "AutscanNewMapsToolStripMenuItem")
        '
        'DownloadToolStripMenuItem
        '
        Me.DownloadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadOurMapListToolStripMenuItem, Me.DownloadMapsImagesToolStripMenuItem})
        Me.DownloadToolStripMenuItem.Name = "DownloadToolStripMenuItem"
        resources.ApplyResources(Me.DownloadToolStripMenuItem, "DownloadToolStripMenuItem")
        '
        'DownloadOurMapListToolStripMenuItem
        '
        Me.DownloadOurMapListToolStripMenuItem.Name = "DownloadOurMapListToolStripMenuItem"
        resources.ApplyResources(Me.DownloadOurMapListToolStripMenuItem, "DownloadOurMapListToolStripMenuItem")
        '
        'DownloadMapsImagesToolStripMenuItem
        '
        Me.DownloadMapsImagesToolStripMenuItem.Name = "DownloadMapsImagesToolStripMenuItem"
        resources.ApplyResources(Me.DownloadMapsImagesToolStripMenuItem, "DownloadMapsImagesToolStripMenuItem")
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenDatabaseFolderToolStripMenuItem, Me.ShowMyFullMapsListToolStripMenuItem, Me.PlayedMapsListToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        resources.ApplyResources(Me.ToolsToolStripMenuItem, "ToolsToolStripMenuItem")
        '
        'OpenDatabaseFolderToolStripMenuItem
        '
        Me.OpenDatabaseFolderToolStripMenuItem.Name = "OpenDatabaseFolderToolStripMenuItem"
        resources.ApplyResources(Me.OpenDatabaseFolderToolStripMenuItem, "OpenDatabaseFolderToolStripMenuItem")
        '
        'ShowMyFullMapsListToolStripMenuItem
        '
        Me.ShowMyFullMapsListToolStripMenuItem.Name = "ShowMyFullMapsListToolStripMenuItem"
        resources.ApplyResources(Me.ShowMyFullMapsListToolStripMenuItem, "ShowMyFullMapsListToolStripMenuItem")
        '
        'PlayedMapsListToolStripMenuItem
        '
        Me.PlayedMapsListToolStripMenuItem.Name = "PlayedMapsListToolStripMenuItem"
        resources.ApplyResources(Me.PlayedMapsListToolStripMenuItem, "PlayedMapsListToolStripMenuItem")
        '
        'CHATToolStripMenuItem
        '
        Me.CHATToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.CHATToolStripMenuItem.Name = "CHATToolStripMenuItem"
        resources.ApplyResources(Me.CHATToolStripMenuItem, "CHATToolStripMenuItem")
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewLicenseToolStripMenuItem, Me.ViewHelpToolStripMenuItem, Me.ViewUpdateNotesToolStripMenuItem, Me.CoDWaWMLWebsiteToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'ViewLicenseToolStripMenuItem
        '
        Me.ViewLicenseToolStripMenuItem.Name = "ViewLicenseToolStripMenuItem"
        resources.ApplyResources(Me.ViewLicenseToolStripMenuItem, "ViewLicenseToolStripMenuItem")
        '
        'ViewHelpToolStripMenuItem
        '
        Me.ViewHelpToolStripMenuItem.Name = "ViewHelpToolStripMenuItem"
        resources.ApplyResources(Me.ViewHelpToolStripMenuItem, "ViewHelpToolStripMenuItem")
        '
        'ViewUpdateNotesToolStripMenuItem
        '
        Me.ViewUpdateNotesToolStripMenuItem.Name = "ViewUpdateNotesToolStripMenuItem"
        resources.ApplyResources(Me.ViewUpdateNotesToolStripMenuItem, "ViewUpdateNotesToolStripMenuItem")
        '
        'CoDWaWMLWebsiteToolStripMenuItem
        '
        Me.CoDWaWMLWebsiteToolStripMenuItem.Name = "CoDWaWMLWebsiteToolStripMenuItem"
        resources.ApplyResources(Me.CoDWaWMLWebsiteToolStripMenuItem, "CoDWaWMLWebsiteToolStripMenuItem")
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        resources.ApplyResources(Me.CheckForUpdatesToolStripMenuItem, "CheckForUpdatesToolStripMenuItem")
        '
        'map
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.map.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.map, "map")
        Me.map.Name = "map"
        Me.map.ReadOnly = True
        '
        'title
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.title.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.title, "title")
        Me.title.Name = "title"
        Me.title.ReadOnly = True
        '
        'visits
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.visits.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.visits, "visits")
        Me.visits.Name = "visits"
        Me.visits.ReadOnly = True
        '
        'last_visit
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.last_visit.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.last_visit, "last_visit")
        Me.last_visit.Name = "last_visit"
        Me.last_visit.ReadOnly = True
        '
        'FormModList
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.Label_List_Status)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_Search)
        Me.Controls.Add(Me.GroupBox_Mod_Data)
        Me.Controls.Add(Me.GroupBox_Mod_List)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormModList"
        Me.GroupBox_Mod_List.ResumeLayout(False)
        Me.GroupBox_Mod_List.PerformLayout()
        CType(Me.DataGridView_Maps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_Mod_Data.ResumeLayout(False)
        Me.GroupBox_Mod_Data.PerformLayout()
        Me.GroupBox_screenshot.ResumeLayout(False)
        Me.GroupBox_screenshot.PerformLayout()
        CType(Me.PictureBox_MapImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Search.ResumeLayout(False)
        Me.GroupBox_Search.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
