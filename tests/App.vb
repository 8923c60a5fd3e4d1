Imports System.Reflection
Imports System.Threading
Imports CoDWaWModLauncher.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, through its own entry point, on a thread of its own, and lets the
''' tests act on its windows there. Modal dialogs are answered from a queue (Cancel when it is
''' empty) and their texts are kept in Dialogs.
''' </summary>
Public Module App
    Public ReadOnly Dialogs As New List(Of String)
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private started As Boolean
    Public StartDialogs As String()
    ''' <summary>Every text that the notepad window showed.</summary>
    Public ReadOnly NotepadTexts As New List(Of String)
    Public StartChatShown As Boolean

    Public ReadOnly Home As String = Environment.GetEnvironmentVariable("HOME")
    Public ReadOnly Game As String = Path.Combine(Home, "Game") & "/"
    Public ReadOnly Opened As String = Environment.GetEnvironmentVariable("MODLAUNCHER_OPENED")

    ' My.Forms keeps its default instances per thread: the program's are read on its own thread.
    Private marshal As Control
    Public Main As Form1

    Public ReadOnly Property ModList As FormModList
        Get
            Return UI(Function() MyProject.Forms.FormModList)
        End Get
    End Property

    Public ReadOnly Property Chat As FormChat
        Get
            Return UI(Function() MyProject.Forms.FormChat)
        End Get
    End Property

    Public ReadOnly Property Notepad As FormNotepad
        Get
            Return UI(Function() MyProject.Forms.FormNotepad)
        End Get
    End Property

    Public ReadOnly Property Alert As AlertForm
        Get
            Return UI(Function() MyProject.Forms.AlertForm)
        End Get
    End Property

    ''' <summary>Archive and mods folders as the program holds them (with "\" at the end).</summary>
    Public Function ArchiveDir() As String
        Return UI(Function() Main.GetArchivieFolder())
    End Function

    Public Function ModsDir() As String
        Return UI(Function() Main.GetCodModsFolder())
    End Function

    Public Function Local(windowsPath As String) As String
        Return windowsPath.Replace("\", "/")
    End Function

    Public Sub Start()
        SyncLock answers
            If started Then Return
            started = True
        End SyncLock
        Directory.CreateDirectory(Game)
        File.WriteAllText(Game & "codwaw.exe", "game")
        File.WriteAllText(Game & "d3d9.dll", "t4m")
        ' a map in the default archive folder, for the first start to find
        MakeMod(Path.Combine(Home, "CoDWaW_Maps"), "zm_start")
        Dim ready As New ManualResetEvent(False)
        Dim uiThread As New Thread(Sub()
                                 marshal = New Control()
                                 marshal.CreateControl()
                                 ready.Set()
                                 Dim pad = MyProject.Forms.FormNotepad.RichTextBox_Message
                                 AddHandler System.Windows.Forms.Application.Idle, Sub()
                                                                  If pad.Visible AndAlso Not NotepadTexts.Contains(pad.Text) Then NotepadTexts.Add(pad.Text)
                                                              End Sub
                                 Dim t As New Windows.Forms.Timer With {.Interval = 50}
                                 AddHandler t.Tick, AddressOf AnswerDialogs
                                 t.Start()
                                 GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
                             End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        WaitFor(Function() System.Windows.Forms.Application.OpenForms.OfType(Of Form1).Any(), 60)
        Main = UI(Function() MyProject.Forms.Form1)
        WaitFor(Function() MyProject.Forms.FormChat.Visible, 60)
        Thread.Sleep(1500)
        StartDialogs = Dialogs.ToArray()
        StartChatShown = UI(Function() MyProject.Forms.FormChat.Visible)
        UI(Sub()
               Main.TextBox_Cod_Folder.Text = Game & "codwaw.exe"
               MyProject.Forms.FormChat.Hide()
               MyProject.Forms.FormNotepad.Hide()
           End Sub)
    End Sub

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim text As String = f.Text
            For Each fi In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String))
                text &= " | " & CStr(fi.GetValue(f))
            Next
            Dim answer As Action(Of Form) = Nothing
            SyncLock answers
                Dialogs.Add(text)
                If answers.Count > 0 Then answer = answers.Dequeue()
            End SyncLock
            If answer Is Nothing Then f.DialogResult = DialogResult.Cancel Else answer(f)
        Next
    End Sub

    ''' <summary>The next dialogs are answered with these results, in order.</summary>
    Public Sub Answer(ParamArray results As DialogResult())
        SyncLock answers
            For Each r In results
                Dim result = r
                answers.Enqueue(Sub(f) f.DialogResult = result)
            Next
        End SyncLock
    End Sub

    ''' <summary>The next dialog is a file or folder dialog: this path is chosen.</summary>
    Public Sub Choose(dialog As CommonDialog, choice As String)
        SyncLock answers
            answers.Enqueue(Sub(f)
                                If TypeOf dialog Is FolderBrowserDialog Then CType(dialog, FolderBrowserDialog).SelectedPath = choice
                                If TypeOf dialog Is FileDialog Then CType(dialog, FileDialog).FileName = choice
                                f.DialogResult = DialogResult.OK
                            End Sub)
        End SyncLock
    End Sub

    ''' <summary>Runs on the program's thread.</summary>
    Public Sub UI(action As Action)
        marshal.Invoke(action)
    End Sub

    Public Function UI(Of T)(f As Func(Of T)) As T
        Return CType(marshal.Invoke(f), T)
    End Function

    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Try
                If UI(condition) Then Return
            Catch ex As Exception When Now < until
            End Try
            If Now > until Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Waits until no request of the main window's exec timer is pending or running.</summary>
    Public Sub Settle()
        Thread.Sleep(400)
        WaitFor(Function() Not Main.Timer_Exec_Routine.Enabled AndAlso Not MyProject.Forms.AlertForm.isVisible AndAlso Not System.Windows.Forms.Application.OpenForms.OfType(Of FormModList).Any(Function(f) f.Timer_Exec_Routine.Enabled))
        Thread.Sleep(300)
    End Sub

    ''' <summary>A mod folder holding an .ff file.</summary>
    Public Function MakeMod(folder As String, name As String) As String
        Dim dir As String = Path.Combine(Local(folder), name)
        Directory.CreateDirectory(dir)
        File.WriteAllText(Path.Combine(dir, "mod.ff"), name)
        Return dir
    End Function
End Module

''' <summary>Every test class that drives the program takes this fixture.</summary>
Public Class Program
    Public Sub New()
        App.Start()
    End Sub
End Class

<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of Program)
End Class
