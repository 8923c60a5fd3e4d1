Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Strings

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CoDWaWModLauncher.Strings", GetType(Strings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property AntivirusAlert_Message() As String
            Get
                Return ResourceManager.GetString("AntivirusAlert_Message", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AntivirusAlert_Title() As String
            Get
                Return ResourceManager.GetString("AntivirusAlert_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property AppTitle() As String
            Get
                Return ResourceManager.GetString("AppTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ArchivingMods() As String
            Get
                Return ResourceManager.GetString("ArchivingMods", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ask_RunCodMP() As String
            Get
                Return ResourceManager.GetString("Ask_RunCodMP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ask_RunCodSP() As String
            Get
                Return ResourceManager.GetString("Ask_RunCodSP", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Ask_RunCodWithMod() As String
            Get
                Return ResourceManager.GetString("Ask_RunCodWithMod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Attention() As String
            Get
                Return ResourceManager.GetString("Attention", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property BatchDeleteCodMod() As String
            Get
                Return ResourceManager.GetString("BatchDeleteCodMod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property BatchStartCodMod() As String
            Get
                Return ResourceManager.GetString("BatchStartCodMod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ChatWelcomeMessage() As String
            Get
                Return ResourceManager.GetString("ChatWelcomeMessage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CheckingForMotd() As String
            Get
                Return ResourceManager.GetString("CheckingForMotd", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CheckingForUpdates() As String
            Get
                Return ResourceManager.GetString("CheckingForUpdates", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Cod_not_present() As String
            Get
                Return ResourceManager.GetString("Cod_not_present", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CopyingFiles() As String
            Get
                Return ResourceManager.GetString("CopyingFiles", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CopyingMod() As String
            Get
                Return ResourceManager.GetString("CopyingMod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CopyT4M() As String
            Get
                Return ResourceManager.GetString("CopyT4M", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property CreatingDatabase() As String
            Get
                Return ResourceManager.GetString("CreatingDatabase", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeleteMod() As String
            Get
                Return ResourceManager.GetString("DeleteMod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeleteModCheckInstructions() As String
            Get
                Return ResourceManager.GetString("DeleteModCheckInstructions", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DeleteSelectedMod() As String
            Get
                Return ResourceManager.GetString("DeleteSelectedMod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadAllMapsImages() As String
            Get
                Return ResourceManager.GetString("DownloadAllMapsImages", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadAllMapsImages_title() As String
            Get
                Return ResourceManager.GetString("DownloadAllMapsImages_title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadFinished() As String
            Get
                Return ResourceManager.GetString("DownloadFinished", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Downloading() As String
            Get
                Return ResourceManager.GetString("Downloading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadingMapLink() As String
            Get
                Return ResourceManager.GetString("DownloadingMapLink", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_ask_title() As String
            Get
                Return ResourceManager.GetString("DownloadMod_ask_title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_ask1() As String
            Get
                Return ResourceManager.GetString("DownloadMod_ask1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_ask2() As String
            Get
                Return ResourceManager.GetString("DownloadMod_ask2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_ask3() As String
            Get
                Return ResourceManager.GetString("DownloadMod_ask3", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_downloading() As String
            Get
                Return ResourceManager.GetString("DownloadMod_downloading", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_downloadingFile() As String
            Get
                Return ResourceManager.GetString("DownloadMod_downloadingFile", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_err_fill_credentials() As String
            Get
                Return ResourceManager.GetString("DownloadMod_err_fill_credentials", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_scanningFolder() As String
            Get
                Return ResourceManager.GetString("DownloadMod_scanningFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property DownloadMod_waitAnyway() As String
            Get
                Return ResourceManager.GetString("DownloadMod_waitAnyway", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Error_ImageNotAvailableOnWeb() As String
            Get
                Return ResourceManager.GetString("Error_ImageNotAvailableOnWeb", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Form1_DefaultStatusText() As String
            Get
                Return ResourceManager.GetString("Form1_DefaultStatusText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FormModList_DefaultStatusText() As String
            Get
                Return ResourceManager.GetString("FormModList_DefaultStatusText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FromArchivieFolder() As String
            Get
                Return ResourceManager.GetString("FromArchivieFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property FromCodModsFolder() As String
            Get
                Return ResourceManager.GetString("FromCodModsFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Html_DownloadedMapsList_title() As String
            Get
                Return ResourceManager.GetString("Html_DownloadedMapsList_title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Html_MapDownloadLink() As String
            Get
                Return ResourceManager.GetString("Html_MapDownloadLink", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Html_MapName() As String
            Get
                Return ResourceManager.GetString("Html_MapName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Html_MapsList_title() As String
            Get
                Return ResourceManager.GetString("Html_MapsList_title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Html_SubmitMaps_response() As String
            Get
                Return ResourceManager.GetString("Html_SubmitMaps_response", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Html_SubmitMaps_send() As String
            Get
                Return ResourceManager.GetString("Html_SubmitMaps_send", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Html_SubmitMaps_text() As String
            Get
                Return ResourceManager.GetString("Html_SubmitMaps_text", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Html_SubmitMaps_title() As String
            Get
                Return ResourceManager.GetString("Html_SubmitMaps_title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InstallingMods() As String
            Get
                Return ResourceManager.GetString("InstallingMods", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InstallNewMod_Description() As String
            Get
                Return ResourceManager.GetString("InstallNewMod_Description", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InstallNewMod_InvalidMod() As String
            Get
                Return ResourceManager.GetString("InstallNewMod_InvalidMod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property InstallNewMod_Title() As String
            Get
                Return ResourceManager.GetString("InstallNewMod_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property LoadDefaultSettings() As String
            Get
                Return ResourceManager.GetString("LoadDefaultSettings", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapListDownload_confirm() As String
            Get
                Return ResourceManager.GetString("MapListDownload_confirm", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property MapListDownloaded() As String
            Get
                Return ResourceManager.GetString("MapListDownloaded", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mode_FullScreen() As String
            Get
                Return ResourceManager.GetString("Mode_FullScreen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Mode_Window() As String
            Get
                Return ResourceManager.GetString("Mode_Window", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property News() As String
            Get
                Return ResourceManager.GetString("News", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property NoMapLinkAvailable() As String
            Get
                Return ResourceManager.GetString("NoMapLinkAvailable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OrderByDate() As String
            Get
                Return ResourceManager.GetString("OrderByDate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OrderByName() As String
            Get
                Return ResourceManager.GetString("OrderByName", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property OrderByVisits() As String
            Get
                Return ResourceManager.GetString("OrderByVisits", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Played() As String
            Get
                Return ResourceManager.GetString("Played", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property ScanningMods() As String
            Get
                Return ResourceManager.GetString("ScanningMods", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property SelectCodExe_Title() As String
            Get
                Return ResourceManager.GetString("SelectCodExe_Title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T4M_batch_exit() As String
            Get
                Return ResourceManager.GetString("T4M_batch_exit", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T4M_batch_if_errors() As String
            Get
                Return ResourceManager.GetString("T4M_batch_if_errors", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T4M_batch_if_no_errors() As String
            Get
                Return ResourceManager.GetString("T4M_batch_if_no_errors", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T4M_copied() As String
            Get
                Return ResourceManager.GetString("T4M_copied", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T4M_engine() As String
            Get
                Return ResourceManager.GetString("T4M_engine", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T4M_error_copy1() As String
            Get
                Return ResourceManager.GetString("T4M_error_copy1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T4M_error_copy2() As String
            Get
                Return ResourceManager.GetString("T4M_error_copy2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property T4M_error_operation_cancelled() As String
            Get
                Return ResourceManager.GetString("T4M_error_operation_cancelled", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Times() As String
            Get
                Return ResourceManager.GetString("Times", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ArchivieFolder() As String
            Get
                Return ResourceManager.GetString("Tip_ArchivieFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ButtonAllCopyFromArchivie() As String
            Get
                Return ResourceManager.GetString("Tip_ButtonAllCopyFromArchivie", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ButtonAllCopyFromCodMods() As String
            Get
                Return ResourceManager.GetString("Tip_ButtonAllCopyFromCodMods", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ButtonCopyFromArchivie() As String
            Get
                Return ResourceManager.GetString("Tip_ButtonCopyFromArchivie", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ButtonCopyFromCodMods() As String
            Get
                Return ResourceManager.GetString("Tip_ButtonCopyFromCodMods", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ButtonExploreArchivieFolder() As String
            Get
                Return ResourceManager.GetString("Tip_ButtonExploreArchivieFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ButtonExploreCoDModsFolder() As String
            Get
                Return ResourceManager.GetString("Tip_ButtonExploreCoDModsFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ButtonRefresh() As String
            Get
                Return ResourceManager.GetString("Tip_ButtonRefresh", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_CodFolder() As String
            Get
                Return ResourceManager.GetString("Tip_CodFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_CodModsFolder() As String
            Get
                Return ResourceManager.GetString("Tip_CodModsFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_CreateMapList() As String
            Get
                Return ResourceManager.GetString("Tip_CreateMapList", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_DeleteFromArchivie() As String
            Get
                Return ResourceManager.GetString("Tip_DeleteFromArchivie", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_DeleteFromCodMods() As String
            Get
                Return ResourceManager.GetString("Tip_DeleteFromCodMods", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_DownloadAllScreenshots() As String
            Get
                Return ResourceManager.GetString("Tip_DownloadAllScreenshots", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_DownloadMapLink() As String
            Get
                Return ResourceManager.GetString("Tip_DownloadMapLink", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_Enable_Autoscan() As String
            Get
                Return ResourceManager.GetString("Tip_Enable_Autoscan", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_Fullscreen() As String
            Get
                Return ResourceManager.GetString("Tip_Fullscreen", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_HoldShiftForMultiselection() As String
            Get
                Return ResourceManager.GetString("Tip_HoldShiftForMultiselection", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_InstallNewMapInArchivie() As String
            Get
                Return ResourceManager.GetString("Tip_InstallNewMapInArchivie", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_InstallNewMapInCodMod() As String
            Get
                Return ResourceManager.GetString("Tip_InstallNewMapInCodMod", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ManualUpdate() As String
            Get
                Return ResourceManager.GetString("Tip_ManualUpdate", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_MapListTxt() As String
            Get
                Return ResourceManager.GetString("Tip_MapListTxt", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_OpenDbFolder() As String
            Get
                Return ResourceManager.GetString("Tip_OpenDbFolder", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_Port() As String
            Get
                Return ResourceManager.GetString("Tip_Port", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_RefreshList() As String
            Get
                Return ResourceManager.GetString("Tip_RefreshList", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_Remember_to_update_database() As String
            Get
                Return ResourceManager.GetString("Tip_Remember_to_update_database", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_RunCodFromArchivie() As String
            Get
                Return ResourceManager.GetString("Tip_RunCodFromArchivie", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_RunCodFromCodMods() As String
            Get
                Return ResourceManager.GetString("Tip_RunCodFromCodMods", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_SearchText() As String
            Get
                Return ResourceManager.GetString("Tip_SearchText", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_SelectImage() As String
            Get
                Return ResourceManager.GetString("Tip_SelectImage", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_Shot_howTo_1() As String
            Get
                Return ResourceManager.GetString("Tip_Shot_howTo_1", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_Shot_howTo_2() As String
            Get
                Return ResourceManager.GetString("Tip_Shot_howTo_2", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_Shot_howTo_title() As String
            Get
                Return ResourceManager.GetString("Tip_Shot_howTo_title", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ShowOnlyFavoriteMaps() As String
            Get
                Return ResourceManager.GetString("Tip_ShowOnlyFavoriteMaps", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Tip_ShowOnlyNewMaps() As String
            Get
                Return ResourceManager.GetString("Tip_ShowOnlyNewMaps", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Total() As String
            Get
                Return ResourceManager.GetString("Total", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UpdateAvailable() As String
            Get
                Return ResourceManager.GetString("UpdateAvailable", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UpdateAvailableTitle() As String
            Get
                Return ResourceManager.GetString("UpdateAvailableTitle", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UpdateCancelled() As String
            Get
                Return ResourceManager.GetString("UpdateCancelled", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property UpdateError() As String
            Get
                Return ResourceManager.GetString("UpdateError", resourceCulture)
            End Get
        End Property

        Friend Shared ReadOnly Property Version() As String
            Get
                Return ResourceManager.GetString("Version", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
