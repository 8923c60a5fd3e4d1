''' <summary>
''' Shared constants: file names relative to the working directory, folder names, remote addresses
''' and chat marker texts. Two nested classes describe the mods table: Dati_mods holds one row in
''' memory, and Db_mods holds its column names and the SQL text that reads and writes it.
''' </summary>
Public Class Statics

    ' files
    Public Const Settings_File As String = "settings.ini"
    Public Const StartCod_File As String = "cod.bat"
    Public Const ModUsageLog_File As String = "mod_usage_log.txt"
    Public Const License_File As String = "license"
    Public Const ModList_File As String = "map-list.txt"
    Public Const ModList_Submit_File As String = "sendlist.html"
    Public Const ScreenshotList_File As String = "scrlist.txt"
    ''' <summary>
    ''' The same names appear as literals in SharedFunctions, so a rename must change both places.
    ''' </summary>
    Public Const ModCount_File As String = "modcount.txt"
    Public Const Help_File As String = "help"
    ''' <summary>
    ''' ReadAppNews builds "news." plus a culture string plus ".txt" from this same stem as a
    ''' literal.
    ''' </summary>
    Public Const News_File As String = "news"
    Public Const Refresh_File As String = "refresh.txt"
    Public Const MapLinks_File As String = "map-links.txt"

    ' folders
    Public Const StartingMapsArchivie_Folder As String = "CoDWaW_Maps"
    ''' <summary>
    ''' docPath places this folder inside the user's Documents.
    ''' </summary>
    Public Const AppData_Folder As String = "CoDWaW_MM"

    Public Const Screenshot_web_extension As String = "jpg"

    ' web addresses
    Public Const Address_Home As String = "https://www.modhost.example/"
    ''' <summary>
    ''' The image, update and message addresses extend this base. Address_Motd and Address_Content
    ''' hold the same value.
    ''' </summary>
    Public Const Address_AppHome As String = "https://www.modhost.example/Apps/CoDWaWModLauncher/"
    Public Const Address_Images As String = "https://www.modhost.example/Apps/CoDWaWModLauncher/map_images/"
    Public Const Address_Update As String = "https://www.modhost.example/Apps/CoDWaWModLauncher/update/"
    Public Const Address_Motd As String = "https://www.modhost.example/Apps/CoDWaWModLauncher/msg/"
    Public Const Address_Content As String = "https://www.modhost.example/Apps/CoDWaWModLauncher/msg/"
    Public Const Address_Check_Chat As String = "https://www.modhost.example/Apps/CoDWaWModLauncher/chat/chat.asp"
    Public Const Address_Send_Maps As String = "https://www.modhost.example/Apps/CoDWaWModLauncher/chat/getmaps.asp"

    ' chat
    Public Const CHAT_START_MAP As String = "IS PLAYING *** "
    Public Const CHAT_LOGGED_IN As String = "Just logged in :)"
    Public Const CHAT_NEW_USER As String = "anonymous"

    ''' <summary>
    ''' One field per Db_mods column, with matching names except id for _ID and link for the
    ''' "linkhttp" column. Numeric columns are held as Integer.
    ''' </summary>
    Public Class Dati_mods

        Public id As Integer

        Public nome As String
        Public dimensione As Integer

        Public porte As Integer
        Public pozioni As Integer
        Public difficolta As Integer
        Public teleport As Integer
        Public miglioramento As Integer
        Public ambiente As Integer
        Public armi_personalizzate As Integer
        Public single_player As Integer

        Public gun_mode As Integer
        Public descrizione As String

        Public quests As Integer
        Public immagine As String
        Public visite As Integer
        Public ultima_visita As String
        Public mod_path As String
        Public bonus As Integer
        Public end_game As Integer
        Public cassa As Integer
        Public cani As Integer

        Public titolo As String
        Public link As String
        Public soul_box As Integer
        Public favorite As Integer

    End Class

    ''' <summary>
    ''' The SQL constants write the table name "mods" literally instead of using TABLE_NAME, so a
    ''' table rename must touch both.
    ''' </summary>
    Public Class Db_mods

        ' Nome della tabella contenente le mod
        Public Const TABLE_NAME As String = "mods"

        ' campi del DB relativi alle mod
        Public Const _ID As String = "id"
        Public Const nome As String = "nome"
        Public Const dimensione As String = "dimensione"
        Public Const porte As String = "porte"
        Public Const pozioni As String = "pozioni"
        Public Const difficolta As String = "difficolta"
        Public Const teleport As String = "teleport"
        Public Const miglioramento As String = "miglioramento"
        Public Const ambiente As String = "ambiente"
        Public Const armi_personalizzate As String = "armi_personalizzate"
        Public Const single_player As String = "single_player"
        Public Const gun_mode As String = "gun_mode"
        Public Const descrizione As String = "descrizione"
        Public Const quests As String = "quests"
        Public Const immagine As String = "immagine"
        Public Const visite As String = "visite"
        Public Const ultima_visita As String = "ultima_visita"
        Public Const mod_path As String = "mod_path"
        Public Const end_game As String = "end_game"
        Public Const bonus As String = "bonus"
        Public Const cassa As String = "cassa"
        Public Const cani As String = "cani"
        Public Const titolo As String = "titolo"
        Public Const link As String = "linkhttp"
        Public Const soul_box As String = "soul_box"
        Public Const favorite As String = "favorite"

        ' istruzioni SQL
        Public Const SQL_SELECT_ALL As String = "SELECT * FROM mods ORDER BY nome ASC"

        ' select where not path
        Public Const SQL_SELECT_WHERE_NOT_PATH As String = "SELECT * FROM mods WHERE mod_path>@mod_path"
        Public Const SQL_SELECT_WHERE_NOT_PATH_ORDER_BY_NAME As String = "SELECT * FROM mods WHERE mod_path>@mod_path ORDER BY nome ASC"
        ''' <summary>
        ''' nome is not unique here, so several rows can come back, ordered by id.
        ''' </summary>
        Public Const SQL_SELECT_WHERE_NOME As String = "SELECT * FROM mods WHERE nome=@nome ORDER BY id ASC"

        ''' <summary>
        ''' Lists every column except id. Each parameter is "@" plus the matching Db_mods constant,
        ''' so callers can build parameter names from those constants.
        ''' </summary>
        Public Const SQL_INSERT As String = "INSERT INTO mods (nome, titolo, dimensione, porte, pozioni, difficolta, teleport, miglioramento, ambiente, armi_personalizzate, single_player, gun_mode, descrizione, quests, visite, ultima_visita, mod_path, bonus, end_game, cassa, cani, linkhttp, soul_box, favorite, immagine) VALUES (@nome, @titolo, @dimensione, @porte, @pozioni, @difficolta, @teleport, @miglioramento, @ambiente, @armi_personalizzate, @single_player, @gun_mode, @descrizione, @quests, @visite, @ultima_visita, @mod_path, @bonus, @end_game, @cassa, @cani, @linkhttp, @soul_box, @favorite, @immagine)"
        Public Const SQL_UPDATE_WHERE_ID As String = "UPDATE mods SET nome=@nome, titolo=@titolo, dimensione=@dimensione, porte=@porte, pozioni=@pozioni, difficolta=@difficolta, teleport=@teleport, miglioramento=@miglioramento, ambiente=@ambiente, armi_personalizzate=@armi_personalizzate, single_player=@single_player, gun_mode=@gun_mode, descrizione=@descrizione, quests=@quests, visite=@visite, ultima_visita=@ultima_visita, mod_path=@mod_path, bonus=@bonus, end_game=@end_game, cassa=@cassa, cani=@cani, linkhttp=@linkhttp, soul_box=@soul_box, favorite=@favorite, immagine=@immagine WHERE id=@id"
        ''' <summary>
        ''' Changes the path of every row sharing the given nome, not just one.
        ''' </summary>
        Public Const SQL_UPDATE_PATH_WHERE_NAME As String = "UPDATE mods SET mod_path=@mod_path WHERE nome=@nome"
        ''' <summary>
        ''' Has no WHERE clause, so every row receives the same mod_path.
        ''' </summary>
        Public Const SQL_UPDATE_PATH As String = "UPDATE mods SET mod_path=@mod_path"

    End Class

End Class
