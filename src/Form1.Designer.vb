<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextBox_MapsArchivie_Folder = New System.Windows.Forms.TextBox()
        Me.TextBox_CodMods_Folder = New System.Windows.Forms.TextBox()
        Me.ListBox_MapsArchivieFolders = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox_CodModsFolders = New System.Windows.Forms.ListBox()
        Me.Button_CopyMod = New System.Windows.Forms.Button()
        Me.Button_Backup_Mod = New System.Windows.Forms.Button()
        Me.Button_Delete_CodMod = New System.Windows.Forms.Button()
        Me.Button_RunFromCodMods = New System.Windows.Forms.Button()
        Me.TextBox_Cod_Folder = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button_Save_Settings = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_Cod_Port = New System.Windows.Forms.TextBox()
        Me.CheckBox_Fullscreen = New System.Windows.Forms.CheckBox()
        Me.Button_Delete_ArchiviedMap = New System.Windows.Forms.Button()
        Me.Button_RunFromArchivie = New System.Windows.Forms.Button()
        Me.Button_CodMods_Folder_Explore = New System.Windows.Forms.Button()
        Me.Button_MapsArchivie_Folder_Explore = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button_MapsArchivie_Folder_Select = New System.Windows.Forms.Button()
        Me.Button_CodMods_Folder_Select = New System.Windows.Forms.Button()
        Me.Button_Reset_Settings = New System.Windows.Forms.Button()
        Me.Button_Refresh = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_Cod_exe_select = New System.Windows.Forms.Button()
        Me.Button_Mod_List = New System.Windows.Forms.Button()
        Me.Button_Show_Mods_Usage_Log_File = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_CodMods_Install_Map = New System.Windows.Forms.Button()
        Me.Label_Num_Cod_Mods = New System.Windows.Forms.Label()
        Me.Button_Backup_All_Mod = New System.Windows.Forms.Button()
        Me.Button_startCodMp = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label_Help = New System.Windows.Forms.Label()
        Me.Label_License = New System.Windows.Forms.Label()
        Me.Button_Archivie_Install_Map = New System.Windows.Forms.Button()
        Me.Label_Num_Archivied_Mods = New System.Windows.Forms.Label()
        Me.Button_Install_All_Mod = New System.Windows.Forms.Button()
        Me.Button_startCodSp = New System.Windows.Forms.Button()
        Me.ComboBox_Language = New System.Windows.Forms.ComboBox()
        Me.Timer_Exec_Routine = New System.Windows.Forms.Timer(Me.components)
        Me.Label_web = New System.Windows.Forms.Label()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label_Update = New System.Windows.Forms.Label()
        Me.Label_motd = New System.Windows.Forms.Label()
        Me.Timer_motd = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MapsManagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScansionaCartelleEAggiornaListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivieFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunSelectedMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExploreFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSelectedMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PublishMapToCoDFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PublishAllMapsToCoDFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstallAMapInArchivieFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultCoDFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunSelectedMapToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExploreFolderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSelectedMapsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivieMapInArchivieFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivieAllMapsInArchivieFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstallaAMapInCoDFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadOurMapListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadMapsImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDatabaseFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMyFullMapsListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayedMapsListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartCoDSinglePlayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartCoDMultiplayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CHATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MAPSDATABASEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewLicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewUpdateNotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoDWaWMLWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox_MapsArchivie_Folder
        '
        resources.ApplyResources(Me.TextBox_MapsArchivie_Folder, "TextBox_MapsArchivie_Folder")
        Me.TextBox_MapsArchivie_Folder.Name = "TextBox_MapsArchivie_Folder"
        '
        'TextBox_CodMods_Folder
        '
        resources.ApplyResources(Me.TextBox_CodMods_Folder, "TextBox_CodMods_Folder")
        Me.TextBox_CodMods_Folder.Name = "TextBox_CodMods_Folder"
        '
        'ListBox_MapsArchivieFolders
        '
        Me.ListBox_MapsArchivieFolders.AllowDrop = True
        Me.ListBox_MapsArchivieFolders.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox_MapsArchivieFolders, "ListBox_MapsArchivieFolders")
        Me.ListBox_MapsArchivieFolders.Name = "ListBox_MapsArchivieFolders"
        Me.ListBox_MapsArchivieFolders.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ListBox_CodModsFolders
        '
        Me.ListBox_CodModsFolders.AllowDrop = True
        Me.ListBox_CodModsFolders.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox_CodModsFolders, "ListBox_CodModsFolders")
        Me.ListBox_CodModsFolders.Name = "ListBox_CodModsFolders"
        Me.ListBox_CodModsFolders.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'Button_CopyMod
        '
        resources.ApplyResources(Me.Button_CopyMod, "Button_CopyMod")
        Me.Button_CopyMod.Name = "Button_CopyMod"
        Me.Button_CopyMod.UseVisualStyleBackColor = True
        '
        'Button_Backup_Mod
        '
        resources.ApplyResources(Me.Button_Backup_Mod, "Button_Backup_Mod")
        Me.Button_Backup_Mod.Name = "Button_Backup_Mod"
        Me.Button_Backup_Mod.UseVisualStyleBackColor = True
        '
        'Button_Delete_CodMod
        '
        resources.ApplyResources(Me.Button_Delete_CodMod, "Button_Delete_CodMod")
        Me.Button_Delete_CodMod.Name = "Button_Delete_CodMod"
        Me.Button_Delete_CodMod.UseVisualStyleBackColor = True
        '
        'Button_RunFromCodMods
        '
        Me.Button_RunFromCodMods.BackColor = System.Drawing.Color.OliveDrab
        resources.ApplyResources(Me.Button_RunFromCodMods, "Button_RunFromCodMods")
        Me.Button_RunFromCodMods.Name = "Button_RunFromCodMods"
        Me.Button_RunFromCodMods.UseVisualStyleBackColor = False
        '
        'TextBox_Cod_Folder
        '
        resources.ApplyResources(Me.TextBox_Cod_Folder, "TextBox_Cod_Folder")
        Me.TextBox_Cod_Folder.Name = "TextBox_Cod_Folder"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Button_Save_Settings
        '
        resources.ApplyResources(Me.Button_Save_Settings, "Button_Save_Settings")
        Me.Button_Save_Settings.Name = "Button_Save_Settings"
        Me.Button_Save_Settings.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TextBox_Cod_Port
        '
        resources.ApplyResources(Me.TextBox_Cod_Port, "TextBox_Cod_Port")
        Me.TextBox_Cod_Port.Name = "TextBox_Cod_Port"
        '
        'CheckBox_Fullscreen
        '
        resources.ApplyResources(Me.CheckBox_Fullscreen, "CheckBox_Fullscreen")
        Me.CheckBox_Fullscreen.Name = "CheckBox_Fullscreen"
        Me.CheckBox_Fullscreen.UseVisualStyleBackColor = True
        '
        'Button_Delete_ArchiviedMap
        '
        resources.ApplyResources(Me.Button_Delete_ArchiviedMap, "Button_Delete_ArchiviedMap")
        Me.Button_Delete_ArchiviedMap.Name = "Button_Delete_ArchiviedMap"
        Me.Button_Delete_ArchiviedMap.UseVisualStyleBackColor = True
        '
        'Button_RunFromArchivie
        '
        Me.Button_RunFromArchivie.BackColor = System.Drawing.Color.OliveDrab
        resources.ApplyResources(Me.Button_RunFromArchivie, "Button_RunFromArchivie")
        Me.Button_RunFromArchivie.Name = "Button_RunFromArchivie"
        Me.Button_RunFromArchivie.UseVisualStyleBackColor = False
        '
        'Button_CodMods_Folder_Explore
        '
        resources.ApplyResources(Me.Button_CodMods_Folder_Explore, "Button_CodMods_Folder_Explore")
        Me.Button_CodMods_Folder_Explore.Name = "Button_CodMods_Folder_Explore"
        Me.Button_CodMods_Folder_Explore.UseVisualStyleBackColor = True
        '
        'Button_MapsArchivie_Folder_Explore
        '
        resources.ApplyResources(Me.Button_MapsArchivie_Folder_Explore, "Button_MapsArchivie_Folder_Explore")
        Me.Button_MapsArchivie_Folder_Explore.Name = "Button_MapsArchivie_Folder_Explore"
        Me.Button_MapsArchivie_Folder_Explore.UseVisualStyleBackColor = True
        '
        'Button_MapsArchivie_Folder_Select
        '
        resources.ApplyResources(Me.Button_MapsArchivie_Folder_Select, "Button_MapsArchivie_Folder_Select")
        Me.Button_MapsArchivie_Folder_Select.Name = "Button_MapsArchivie_Folder_Select"
        Me.Button_MapsArchivie_Folder_Select.UseVisualStyleBackColor = True
        '
        'Button_CodMods_Folder_Select
        '
        resources.ApplyResources(Me.Button_CodMods_Folder_Select, "Button_CodMods_Folder_Select")
        Me.Button_CodMods_Folder_Select.Name = "Button_CodMods_Folder_Select"
        Me.Button_CodMods_Folder_Select.UseVisualStyleBackColor = True
        '
        'Button_Reset_Settings
        '
        resources.ApplyResources(Me.Button_Reset_Settings, "Button_Reset_Settings")
        Me.Button_Reset_Settings.Name = "Button_Reset_Settings"
        Me.Button_Reset_Settings.UseVisualStyleBackColor = True
        '
        'Button_Refresh
        '
        resources.ApplyResources(Me.Button_Refresh, "Button_Refresh")
        Me.Button_Refresh.Name = "Button_Refresh"
        Me.Button_Refresh.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_Cod_exe_select)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox_Cod_Folder)
        Me.GroupBox1.Controls.Add(Me.TextBox_Cod_Port)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Button_Reset_Settings)
        Me.GroupBox1.Controls.Add(Me.CheckBox_Fullscreen)
        Me.GroupBox1.Controls.Add(Me.Button_Save_Settings)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Button_Cod_exe_select
        '
        resources.ApplyResources(Me.Button_Cod_exe_select, "Button_Cod_exe_select")
        Me.Button_Cod_exe_select.Name = "Button_Cod_exe_select"
        Me.Button_Cod_exe_select.UseVisualStyleBackColor = True
        '
        'Button_Mod_List
        '
        Me.Button_Mod_List.BackColor = System.Drawing.Color.LightGoldenrodYellow
        resources.ApplyResources(Me.Button_Mod_List, "Button_Mod_List")
        Me.Button_Mod_List.Name = "Button_Mod_List"
        Me.Button_Mod_List.UseVisualStyleBackColor = False
        '
        'Button_Show_Mods_Usage_Log_File
        '
        resources.ApplyResources(Me.Button_Show_Mods_Usage_Log_File, "Button_Show_Mods_Usage_Log_File")
        Me.Button_Show_Mods_Usage_Log_File.Name = "Button_Show_Mods_Usage_Log_File"
        Me.Button_Show_Mods_Usage_Log_File.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_CodMods_Install_Map)
        Me.GroupBox2.Controls.Add(Me.Label_Num_Cod_Mods)
        Me.GroupBox2.Controls.Add(Me.Button_Backup_All_Mod)
        Me.GroupBox2.Controls.Add(Me.ListBox_CodModsFolders)
        Me.GroupBox2.Controls.Add(Me.Button_Backup_Mod)
        Me.GroupBox2.Controls.Add(Me.Button_startCodMp)
        Me.GroupBox2.Controls.Add(Me.Button_Delete_CodMod)
        Me.GroupBox2.Controls.Add(Me.Button_CodMods_Folder_Explore)
        Me.GroupBox2.Controls.Add(Me.Button_RunFromCodMods)
        Me.GroupBox2.Controls.Add(Me.TextBox_CodMods_Folder)
        Me.GroupBox2.Controls.Add(Me.Button_CodMods_Folder_Select)
        Me.GroupBox2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Button_CodMods_Install_Map
        '
        resources.ApplyResources(Me.Button_CodMods_Install_Map, "Button_CodMods_Install_Map")
        Me.Button_CodMods_Install_Map.Name = "Button_CodMods_Install_Map"
        Me.Button_CodMods_Install_Map.UseVisualStyleBackColor = True
        '
        'Label_Num_Cod_Mods
        '
        resources.ApplyResources(Me.Label_Num_Cod_Mods, "Label_Num_Cod_Mods")
        Me.Label_Num_Cod_Mods.Name = "Label_Num_Cod_Mods"
        '
        'Button_Backup_All_Mod
        '
        resources.ApplyResources(Me.Button_Backup_All_Mod, "Button_Backup_All_Mod")
        Me.Button_Backup_All_Mod.Name = "Button_Backup_All_Mod"
        Me.Button_Backup_All_Mod.UseVisualStyleBackColor = True
        '
        'Button_startCodMp
        '
        Me.Button_startCodMp.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button_startCodMp, "Button_startCodMp")
        Me.Button_startCodMp.Name = "Button_startCodMp"
        Me.Button_startCodMp.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.Button_Archivie_Install_Map)
        Me.GroupBox3.Controls.Add(Me.Label_Num_Archivied_Mods)
        Me.GroupBox3.Controls.Add(Me.Button_Install_All_Mod)
        Me.GroupBox3.Controls.Add(Me.ListBox_MapsArchivieFolders)
        Me.GroupBox3.Controls.Add(Me.Button_CopyMod)
        Me.GroupBox3.Controls.Add(Me.Button_startCodSp)
        Me.GroupBox3.Controls.Add(Me.Button_RunFromArchivie)
        Me.GroupBox3.Controls.Add(Me.Button_MapsArchivie_Folder_Explore)
        Me.GroupBox3.Controls.Add(Me.Button_Delete_ArchiviedMap)
        Me.GroupBox3.Controls.Add(Me.TextBox_MapsArchivie_Folder)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Button_MapsArchivie_Folder_Select)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button_Show_Mods_Usage_Log_File)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.Button_Refresh)
        Me.GroupBox4.Controls.Add(Me.Label_Help)
        Me.GroupBox4.Controls.Add(Me.Button_Mod_List)
        Me.GroupBox4.Controls.Add(Me.Label_License)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label_Help
        '
        resources.ApplyResources(Me.Label_Help, "Label_Help")
        Me.Label_Help.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Help.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label_Help.Name = "Label_Help"
        '
        'Label_License
        '
        resources.ApplyResources(Me.Label_License, "Label_License")
        Me.Label_License.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_License.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label_License.Name = "Label_License"
        '
        'Button_Archivie_Install_Map
        '
        resources.ApplyResources(Me.Button_Archivie_Install_Map, "Button_Archivie_Install_Map")
        Me.Button_Archivie_Install_Map.Name = "Button_Archivie_Install_Map"
        Me.Button_Archivie_Install_Map.UseVisualStyleBackColor = True
        '
        'Label_Num_Archivied_Mods
        '
        resources.ApplyResources(Me.Label_Num_Archivied_Mods, "Label_Num_Archivied_Mods")
        Me.Label_Num_Archivied_Mods.Name = "Label_Num_Archivied_Mods"
        '
        'Button_Install_All_Mod
        '
        resources.ApplyResources(Me.Button_Install_All_Mod, "Button_Install_All_Mod")
        Me.Button_Install_All_Mod.Name = "Button_Install_All_Mod"
        Me.Button_Install_All_Mod.UseVisualStyleBackColor = True
        '
        'Button_startCodSp
        '
        Me.Button_startCodSp.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.Button_startCodSp, "Button_startCodSp")
        Me.Button_startCodSp.Name = "Button_startCodSp"
        Me.Button_startCodSp.UseVisualStyleBackColor = False
        '
        'ComboBox_Language
        '
        Me.ComboBox_Language.DropDownHeight = 108
        Me.ComboBox_Language.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox_Language, "ComboBox_Language")
        Me.ComboBox_Language.FormattingEnabled = True
        Me.ComboBox_Language.Name = "ComboBox_Language"
        '
        'Timer_Exec_Routine
        '
        '
        'Label_web
        '
        resources.ApplyResources(Me.Label_web, "Label_web")
        Me.Label_web.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label_web.Name = "Label_web"
        '
        'Label_Status
        '
        Me.Label_Status.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label_Status, "Label_Status")
        Me.Label_Status.ForeColor = System.Drawing.Color.White
        Me.Label_Status.Name = "Label_Status"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label_Update
        '
        resources.ApplyResources(Me.Label_Update, "Label_Update")
        Me.Label_Update.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Update.ForeColor = System.Drawing.Color.Yellow
        Me.Label_Update.Name = "Label_Update"
        '
        'Label_motd
        '
        Me.Label_motd.AutoEllipsis = True
        Me.Label_motd.BackColor = System.Drawing.Color.Transparent
        Me.Label_motd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label_motd, "Label_motd")
        Me.Label_motd.ForeColor = System.Drawing.Color.Yellow
        Me.Label_motd.Image = Global.CoDWaWModLauncher.My.Resources.Resources.banner_codwaw
        Me.Label_motd.Name = "Label_motd"
        Me.Label_motd.UseMnemonic = False
        '
        'Timer_motd
        '
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Silver
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MapsManagementToolStripMenuItem, Me.DownloadToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.CHATToolStripMenuItem, Me.MAPSDATABASEToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'MapsManagementToolStripMenuItem
        '
        Me.MapsManagementToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScansionaCartelleEAggiornaListeToolStripMenuItem, Me.ArchivieFolderToolStripMenuItem, Me.DefaultCoDFolderToolStripMenuItem})
        Me.MapsManagementToolStripMenuItem.Name = "MapsManagementToolStripMenuItem"
        resources.ApplyResources(Me.MapsManagementToolStripMenuItem, "MapsManagementToolStripMenuItem")
        '
        'ScansionaCartelleEAggiornaListeToolStripMenuItem
        '
        Me.ScansionaCartelleEAggiornaListeToolStripMenuItem.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.ScansionaCartelleEAggiornaListeToolStripMenuItem.Name = "ScansionaCartelleEAggiornaListeToolStripMenuItem"
        resources.ApplyResources(Me.ScansionaCartelleEAggiornaListeToolStripMenuItem, "ScansionaCartelleEAggiornaListeToolStripMenuItem")
        '
        'ArchivieFolderToolStripMenuItem
        '
        Me.ArchivieFolderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunSelectedMapToolStripMenuItem, Me.ExploreFolderToolStripMenuItem, Me.DeleteSelectedMapsToolStripMenuItem, Me.PublishMapToCoDFolderToolStripMenuItem, Me.PublishAllMapsToCoDFolderToolStripMenuItem, Me.InstallAMapInArchivieFolderToolStripMenuItem})
        Me.ArchivieFolderToolStripMenuItem.Name = "ArchivieFolderToolStripMenuItem"
        resources.ApplyResources(Me.ArchivieFolderToolStripMenuItem, "ArchivieFolderToolStripMenuItem")
        '
        'RunSelectedMapToolStripMenuItem
        '
        Me.RunSelectedMapToolStripMenuItem.Name = "RunSelectedMapToolStripMenuItem"
        resources.ApplyResources(Me.RunSelectedMapToolStripMenuItem, "RunSelectedMapToolStripMenuItem")
        '
        'ExploreFolderToolStripMenuItem
        '
        Me.ExploreFolderToolStripMenuItem.Name = "ExploreFolderToolStripMenuItem"
        resources.ApplyResources(Me.ExploreFolderToolStripMenuItem, "ExploreFolderToolStripMenuItem")
        '
        'DeleteSelectedMapsToolStripMenuItem
        '
        Me.DeleteSelectedMapsToolStripMenuItem.Name = "DeleteSelectedMapsToolStripMenuItem"
        resources.ApplyResources(Me.DeleteSelectedMapsToolStripMenuItem, "DeleteSelectedMapsToolStripMenuItem")
        '
        'PublishMapToCoDFolderToolStripMenuItem
        '
        Me.PublishMapToCoDFolderToolStripMenuItem.Name = "PublishMapToCoDFolderToolStripMenuItem"
        resources.ApplyResources(Me.PublishMapToCoDFolderToolStripMenuItem, "PublishMapToCoDFolderToolStripMenuItem")
        '
        'PublishAllMapsToCoDFolderToolStripMenuItem
        '
        Me.PublishAllMapsToCoDFolderToolStripMenuItem.Name = "PublishAllMapsToCoDFolderToolStripMenuItem"
        resources.ApplyResources(Me.PublishAllMapsToCoDFolderToolStripMenuItem, "PublishAllMapsToCoDFolderToolStripMenuItem")
        '
        'InstallAMapInArchivieFolderToolStripMenuItem
        '
        Me.InstallAMapInArchivieFolderToolStripMenuItem.Name = "InstallAMapInArchivieFolderToolStripMenuItem"
        resources.ApplyResources(Me.InstallAMapInArchivieFolderToolStripMenuItem, "InstallAMapInArchivieFolderToolStripMenuItem")
        '
        'DefaultCoDFolderToolStripMenuItem
        '
        Me.DefaultCoDFolderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunSelectedMapToolStripMenuItem1, Me.ExploreFolderToolStripMenuItem1, Me.DeleteSelectedMapsToolStripMenuItem1, Me.ArchivieMapInArchivieFolderToolStripMenuItem, Me.ArchivieAllMapsInArchivieFolderToolStripMenuItem, Me.InstallaAMapInCoDFolderToolStripMenuItem})
        Me.DefaultCoDFolderToolStripMenuItem.Name = "DefaultCoDFolderToolStripMenuItem"
        resources.ApplyResources(Me.DefaultCoDFolderToolStripMenuItem, "DefaultCoDFolderToolStripMenuItem")
        '
        'RunSelectedMapToolStripMenuItem1
        '
        Me.RunSelectedMapToolStripMenuItem1.Name = "RunSelectedMapToolStripMenuItem1"
        resources.ApplyResources(Me.RunSelectedMapToolStripMenuItem1, "RunSelectedMapToolStripMenuItem1")
        '
        'ExploreFolderToolStripMenuItem1
        '
        Me.ExploreFolderToolStripMenuItem1.Name = "ExploreFolderToolStripMenuItem1"
        resources.ApplyResources(Me.ExploreFolderToolStripMenuItem1, "ExploreFolderToolStripMenuItem1")
        '
        'DeleteSelectedMapsToolStripMenuItem1
        '
        Me.DeleteSelectedMapsToolStripMenuItem1.Name = "DeleteSelectedMapsToolStripMenuItem1"
        resources.ApplyResources(Me.DeleteSelectedMapsToolStripMenuItem1, "DeleteSelectedMapsToolStripMenuItem1")
        '
        'ArchivieMapInArchivieFolderToolStripMenuItem
        '
        Me.ArchivieMapInArchivieFolderToolStripMenuItem.Name = "ArchivieMapInArchivieFolderToolStripMenuItem"
        resources.ApplyResources(Me.ArchivieMapInArchivieFolderToolStripMenuItem, "ArchivieMapInArchivieFolderToolStripMenuItem")
        '
        'ArchivieAllMapsInArchivieFolderToolStripMenuItem
        '
        Me.ArchivieAllMapsInArchivieFolderToolStripMenuItem.Name = "ArchivieAllMapsInArchivieFolderToolStripMenuItem"
        resources.ApplyResources(Me.ArchivieAllMapsInArchivieFolderToolStripMenuItem, "ArchivieAllMapsInArchivieFolderToolStripMenuItem")
        '
        'InstallaAMapInCoDFolderToolStripMenuItem
        '
        Me.InstallaAMapInCoDFolderToolStripMenuItem.Name = "InstallaAMapInCoDFolderToolStripMenuItem"
        resources.ApplyResources(Me.InstallaAMapInCoDFolderToolStripMenuItem, "InstallaAMapInCoDFolderToolStripMenuItem")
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
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenDatabaseFolderToolStripMenuItem, Me.ShowMyFullMapsListToolStripMenuItem, Me.PlayedMapsListToolStripMenuItem, Me.StartCoDSinglePlayerToolStripMenuItem, Me.StartCoDMultiplayerToolStripMenuItem})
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
        'StartCoDSinglePlayerToolStripMenuItem
        '
        Me.StartCoDSinglePlayerToolStripMenuItem.Name = "StartCoDSinglePlayerToolStripMenuItem"
        resources.ApplyResources(Me.StartCoDSinglePlayerToolStripMenuItem, "StartCoDSinglePlayerToolStripMenuItem")
        '
        'StartCoDMultiplayerToolStripMenuItem
        '
        Me.StartCoDMultiplayerToolStripMenuItem.Name = "StartCoDMultiplayerToolStripMenuItem"
        resources.ApplyResources(Me.StartCoDMultiplayerToolStripMenuItem, "StartCoDMultiplayerToolStripMenuItem")
        '
        'CHATToolStripMenuItem
        '
        Me.CHATToolStripMenuItem.BackColor = System.Drawing.Color.SkyBlue
        Me.CHATToolStripMenuItem.Name = "CHATToolStripMenuItem"
        resources.ApplyResources(Me.CHATToolStripMenuItem, "CHATToolStripMenuItem")
        '
        'MAPSDATABASEToolStripMenuItem
        '
        Me.MAPSDATABASEToolStripMenuItem.BackColor = System.Drawing.Color.Yellow
        Me.MAPSDATABASEToolStripMenuItem.Name = "MAPSDATABASEToolStripMenuItem"
        resources.ApplyResources(Me.MAPSDATABASEToolStripMenuItem, "MAPSDATABASEToolStripMenuItem")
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
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.Label_Update)
        Me.Controls.Add(Me.ComboBox_Language)
        Me.Controls.Add(Me.Label_motd)
        Me.Controls.Add(Me.Label_Status)
        Me.Controls.Add(Me.Label_web)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_MapsArchivie_Folder As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_CodMods_Folder As System.Windows.Forms.TextBox
    Friend WithEvents ListBox_MapsArchivieFolders As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox_CodModsFolders As System.Windows.Forms.ListBox
    Friend WithEvents Button_CopyMod As System.Windows.Forms.Button
    Friend WithEvents Button_Backup_Mod As System.Windows.Forms.Button
    Friend WithEvents Button_Delete_CodMod As System.Windows.Forms.Button
    Friend WithEvents Button_RunFromCodMods As System.Windows.Forms.Button
    Friend WithEvents TextBox_Cod_Folder As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button_Save_Settings As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Cod_Port As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Fullscreen As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Delete_ArchiviedMap As System.Windows.Forms.Button
    Friend WithEvents Button_RunFromArchivie As System.Windows.Forms.Button
    Friend WithEvents Button_CodMods_Folder_Explore As System.Windows.Forms.Button
    Friend WithEvents Button_MapsArchivie_Folder_Explore As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Button_MapsArchivie_Folder_Select As System.Windows.Forms.Button
    Friend WithEvents Button_CodMods_Folder_Select As System.Windows.Forms.Button
    Friend WithEvents Button_Reset_Settings As System.Windows.Forms.Button
    Friend WithEvents Button_Refresh As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Backup_All_Mod As System.Windows.Forms.Button
    Friend WithEvents Button_Install_All_Mod As System.Windows.Forms.Button
    Friend WithEvents Label_Num_Archivied_Mods As System.Windows.Forms.Label
    Friend WithEvents Label_Num_Cod_Mods As System.Windows.Forms.Label
    Friend WithEvents Button_Show_Mods_Usage_Log_File As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Language As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Mod_List As System.Windows.Forms.Button
    Friend WithEvents Timer_Exec_Routine As System.Windows.Forms.Timer
    Friend WithEvents Label_Help As System.Windows.Forms.Label
    Friend WithEvents Label_License As System.Windows.Forms.Label
    Friend WithEvents Label_web As System.Windows.Forms.Label
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents Button_CodMods_Install_Map As System.Windows.Forms.Button
    Friend WithEvents Button_Archivie_Install_Map As System.Windows.Forms.Button
    Friend WithEvents Button_Cod_exe_select As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label_Update As System.Windows.Forms.Label
    Friend WithEvents Button_startCodMp As System.Windows.Forms.Button
    Friend WithEvents Button_startCodSp As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label_motd As System.Windows.Forms.Label
    Friend WithEvents Timer_motd As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CHATToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewLicenseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewUpdateNotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CoDWaWMLWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDatabaseFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowMyFullMapsListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlayedMapsListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadOurMapListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadMapsImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MAPSDATABASEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapsManagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivieFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultCoDFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunSelectedMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunSelectedMapToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExploreFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExploreFolderToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSelectedMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSelectedMapsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PublishMapToCoDFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivieMapInArchivieFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PublishAllMapsToCoDFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivieAllMapsInArchivieFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstallAMapInArchivieFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstallaAMapInCoDFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartCoDSinglePlayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StartCoDMultiplayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScansionaCartelleEAggiornaListeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
