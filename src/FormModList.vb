' Holds the form's designer-generated control fields, state fields and Win32 imports for a map
' grid, a help menu, global hotkeys and MCI commands. Exec_Routine holds one of two routine codes.
' Two parallel arrays map F1–F12 names to key codes. The constructor builds the controls, and
' Dispose releases them.
Imports System.Threading
Imports System.Windows.Forms.DataGridView
Imports Microsoft.VisualBasic.ApplicationServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormModList
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewLicenseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewHelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ViewUpdateNotesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CoDWaWMLWebsiteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DataGridView_Maps As DataGridView
    Friend WithEvents CheckBox_ShowMapName As CheckBox
    ''' <summary>
    ''' These four columns define the grid layout: map, title, visits and last_visit.
    ''' </summary>
    Friend WithEvents map As DataGridViewTextBoxColumn
    Friend WithEvents title As DataGridViewTextBoxColumn
    Friend WithEvents visits As DataGridViewTextBoxColumn
    Friend WithEvents last_visit As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Exec_Routine starts at 0, which matches neither routine code.
    ''' </summary>
    Const Exec_PopulateListBoxes As Integer = 1
    Const Exec_GetAllImagesFromWeb As Integer = 2

    Dim Exec_Routine As Integer = 0
    Dim ModsArray As New ArrayList
    Dim CurrentMod As New Statics.Dati_mods
    ''' <summary>The selected row when Enter went down in the grid.</summary>
    Dim EnterRowIndex As Integer

    Public Const NAME_SEPARATOR As String = "  ->"

    ''' <summary>
    ''' These are the fsModifiers bit flags for RegisterHotKey, so combining both gives 3.
    ''' </summary>
    Public Const MOD_ALT As Integer = 1
    Public Const MOD_CONTROL As Integer = 2
    ''' <summary>
    ''' Passed to SetStatusLabel for the default text: written at level 0 without lowering StatusPriority.
    ''' </summary>
    Private Const STATUS_LABEL_PRIORITY_DEFAULT As Integer = -2
    ''' <summary>
    ''' WM_HOTKEY is the window message Windows posts when a registered hotkey is pressed.
    ''' </summary>
    Public Const WM_HOTKEY As Integer = 786
    Private SHOT_HOTKEY_ID As Integer = 100
    ''' <summary>
    ''' Both arrays hold twelve entries in the same order, so hotkeys(2) "F3" pairs with
    ''' hotkeyCodes(2) Keys.F3.
    ''' </summary>
    Private hotkeys() As String = {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"}
    Private hotkeyCodes() As System.Windows.Forms.Keys = {Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12}
    Private StatusPriority As Integer = 0

    Private isRecording As Boolean = False
    Private isPlaying As Boolean = False

    ' The following method is used to send commands to the MCI.
    Private Declare Function mciSendString Lib "winmm.dll" Alias _
            "mciSendStringA" (ByVal lpstrCommand As String, _
             ByVal lpstrReturnString As String, _
             ByVal uReturnLength As Integer, ByVal hwndCallback _
             As Integer) As Integer


    ''' <summary>
    ''' RegisterHotKey returns zero on failure, and the same hwnd and id must later go to
    ''' UnregisterHotKey.
    ''' </summary>
    Public Declare Function RegisterHotKey Lib "User32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "User32.dll" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing components throws.
        Try
            ' Components are released only on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
