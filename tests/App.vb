Imports System.Reflection
Imports System.Threading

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
    Public ReadOnly SiteRoot As String = Environment.GetEnvironmentVariable("SITE_ROOT")
    Public ReadOnly FtpRoot As String = Environment.GetEnvironmentVariable("FTP_ROOT")
    Public ReadOnly Docs As String = Path.Combine(Home, "CoDWaW_MM") & "/"

    ''' <summary>Puts a file on the stand-in site, under Apps/CoDWaWModLauncher/.</summary>
    Public Sub Site(relativePath As String, content As String)
        Dim file As String = Path.Combine(SiteRoot, "Apps/CoDWaWModLauncher", relativePath)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, content)
    End Sub

    ''' <summary>What the explorer.exe and notepad.exe stand-ins were asked to open.</summary>
    Public Function OpenedLines() As String()
        Return If(IO.File.Exists(Opened), IO.File.ReadAllLines(Opened), New String() {})
    End Function

    ''' <summary>Calls a member that the program keeps to itself (an event raiser or a handler).</summary>
    Public Function Hidden(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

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
        Site("update/version.txt", "1.0.0" & vbCrLf & "First version" & vbCrLf)
        Site("msg/motd-en.txt", "Welcome to the maps of the week")
        ' a map in the default archive folder, for the first start to find
        MakeMod(Path.Combine(Home, "CoDWaW_Maps"), "zm_start")
        Dim ready As New ManualResetEvent(False)
        Dim uiError As Exception = Nothing
        Dim uiThread As New Thread(Sub()
                                 Try
                                     marshal = New Control()
                                     marshal.CreateControl()
                                 Catch ex As Exception
                                     uiError = ex
                                 End Try
                                 ready.Set()
                                 If uiError IsNot Nothing Then Return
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
        If uiError IsNot Nothing Then Throw New InvalidOperationException("no window could be made", uiError)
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

    ' each open dialog: when it was first seen, and the answer it was given
    Private ReadOnly seen As New Dictionary(Of Form, Tuple(Of Date, Action(Of Form)))

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each f As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If Not seen.ContainsKey(f) Then seen(f) = Tuple.Create(Of Date, Action(Of Form))(Now, Nothing)
            ' a dialog is answered once it has settled, and again with the same answer if it stays open
            If Now - seen(f).Item1 < TimeSpan.FromMilliseconds(300) Then Continue For
            Dim answer As Action(Of Form) = seen(f).Item2
            If answer Is Nothing Then
                Dim text As String = f.Text
                For Each fi In f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String))
                    text &= " | " & CStr(fi.GetValue(f))
                Next
                SyncLock answers
                    Dialogs.Add(text)
                    answer = If(answers.Count > 0, answers.Dequeue(), Sub(d) d.DialogResult = DialogResult.Cancel)
                End SyncLock
            End If
            seen(f) = Tuple.Create(Now, answer)
            answer(f)
        Next
        For Each gone In seen.Keys.Where(Function(f) Not f.Visible OrElse f.IsDisposed).ToArray()
            seen.Remove(gone)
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
                                If TypeOf dialog Is FolderBrowserDialog Then
                                    CType(dialog, FolderBrowserDialog).SelectedPath = choice
                                    f.DialogResult = DialogResult.OK
                                Else
                                    ' types the path as the file name and presses Open
                                    AllControls(f).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = choice
                                    AllControls(f).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                                End If
                            End Sub)
        End SyncLock
    End Sub

    Private Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>Runs on the program's thread; a program that does not answer in a minute fails the test.</summary>
    Public Sub UI(action As Action)
        UI(Function()
               action()
               Return True
           End Function)
    End Sub

    Public Function UI(Of T)(f As Func(Of T)) As T
        If Not marshal.InvokeRequired Then Return f()
        Dim call1 As IAsyncResult = marshal.BeginInvoke(f)
        If Not call1.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(60)) Then
            Dim open = String.Join(", ", System.Windows.Forms.Application.OpenForms.Cast(Of Form).Select(Function(x) x.GetType().Name & If(x.Modal, " (modal)", "")))
            Throw New TimeoutException("the program did not answer; open: " & open & "; last dialog: " & Dialogs.LastOrDefault())
        End If
        Return CType(marshal.EndInvoke(call1), T)
    End Function

    ''' <summary>Selects only these items of a list.</summary>
    Public Sub SelectOnly(list As ListBox, ParamArray names As String())
        UI(Sub()
               list.ClearSelected()
               For Each n In names
                   list.SetSelected(list.Items.IndexOf(n), True)
               Next
           End Sub)
    End Sub

    ''' <summary>Clicks the middle of a control and presses keys through the X server (xdotool), as a user does.</summary>
    Public Sub ClickAndType(c As Control, ParamArray keys As String())
        Dim p As Point = UI(Function()
                                ' no window manager here: the window is brought up and focused as a click would
                                c.FindForm().BringToFront()
                                c.Focus()
                                Return c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
                            End Function)
        XdoTool("mousemove " & p.X & " " & p.Y & " click 1 sleep 1 key " & String.Join(" sleep 1 key ", keys) & " sleep 1")
    End Sub

    Public Sub XdoTool(arguments As String)
        Process.Start("xdotool", arguments).WaitForExit()
    End Sub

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

    ''' <summary>
    ''' Waits until the main window's requests have run: no exec timer pending, no scan, no progress
    ''' window, no dialog open and no process that it started (cod.bat) still starting, for 0.8 s on
    ''' end (a flow may pause briefly between two dialogs; Linux refuses to rewrite a file while it
    ''' is being started).
    ''' </summary>
    Public Sub Settle()
        Dim until As Date = Now.AddSeconds(40)
        Dim quiet As Integer = 0
        Do While quiet < 8
            Thread.Sleep(100)
            Dim what As String = UI(Function() Busy())
            quiet = If(what = "", quiet + 1, 0)
            If quiet = 0 AndAlso Now > until Then Throw New TimeoutException("still busy: " & what)
        Loop
    End Sub

    Private Function Busy() As String
        Dim what As String = ""
        If Main.Timer_Exec_Routine.Enabled Then what &= "exec timer; "
        If CBool(GetType(Form1).GetField("IsScanning", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main)) Then what &= "scan; "
        If MyProject.Forms.AlertForm.isVisible Then what &= "progress; "
        For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of Form)
            If f.Modal Then what &= "dialog " & f.Text & "; "
            If TypeOf f Is FormModList AndAlso CType(f, FormModList).Timer_Exec_Routine.Enabled Then what &= "maps timer; "
        Next
        ' /proc/<pid>/stat: "pid (name) state ppid ..."
        Dim self As String = Process.GetCurrentProcess().Id.ToString()
        For Each stat In Directory.GetDirectories("/proc").Select(Function(d) d & "/stat").Where(AddressOf File.Exists)
            Try
                Dim fields As String() = File.ReadAllText(stat).Split(")"c).Last().Trim().Split(" "c)
                If fields(1) = self AndAlso fields(0) <> "Z" Then what &= "process " & stat & "; "
            Catch ex As IOException
            End Try
        Next
        Return what
    End Function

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
