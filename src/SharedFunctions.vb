' Helper routines for the launcher. Small text files in the working directory carry state between
' runs: version.txt, refresh.txt, modcount.txt and the per-language news files. The mod-count
' routines compare a saved folder count with a fresh count of the two folders Form1 reports, and
' CountAndSaveModsFoldersNumber stores the new baseline. The path, extension and URL helpers split
' plain strings on "\" or ".". The HTML helpers are meant to be called header, then rows, then
' footer. Many routines catch exceptions and return a default ("1.0.0", "", 0, False, Nothing)
' instead of failing.
Imports System.Net
Imports System.IO

Module SharedFunctions

    '
    'APP VERSION TEXT
    '
    Public Function ReadAppVersion() As String
        ' Stays "1.0.0" when version.txt is missing, unreadable or empty, because ReadLine returns
        ' Nothing on an empty file and If() falls back to ret. The relative name resolves against
        ' the current working directory.
        Dim ret As String = "1.0.0"
        If IO.File.Exists("version.txt") Then
            Try
                Dim readtxt As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader("version.txt")
                ret = If(readtxt.ReadLine(), ret)
                readtxt.Close()
            Catch ex As Exception
                LogWriter.WriteDebug("ReadAppVersion(), ERROR: " & ex.Message)
            End Try
        End If
        Return ret
    End Function

    Public Function ReadAppNews(language As String) As String
        ' The file name is "news." plus whatever ResourceTools.GetCultureString returns, plus
        ' ".txt". Any read failure, including a missing file, gives an empty string.
        Dim filenews As String = "news." & ResourceTools.GetCultureString(language) & ".txt"
        Dim ret As String
        Try
            ret = My.Computer.FileSystem.ReadAllText(filenews)
        Catch ex As Exception
            ret = ""
            LogWriter.WriteDebug("ReadAppVersion(), ERROR: " & ex.Message)
        End Try
        Return ret
    End Function

    '
    ' AUTOMATIC REFRESH OF MAP LIST
    '
    Public Function CanAutoRefresh() As Boolean
        Try
            ' Auto refresh needs Form1.AutoScanMaps to be True and refresh.txt to be absent. An
            ' exception while checking falls through to True.
            If Form1.AutoScanMaps = False Then Return False
            If IO.File.Exists("refresh.txt") = True Then Return False
        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' refresh.txt is the saved "off" flag that CanAutoRefresh tests only by existence, so the "1"
    ''' written here is never read back.
    ''' </summary>
    Public Sub SetAutoRefresh(status As Boolean)
        ' se status=TRUE allora refresh.txt deve sparire
        If status = True Then
            ' delete file
            Try
                IO.File.Delete("refresh.txt")
            Catch ex As Exception
            End Try
        Else
            ' creo il file
            Try
                My.Computer.FileSystem.WriteAllText("refresh.txt", "1" & vbCrLf, False)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Public Sub SetLabelTextRightAligned(ByRef lbl As Label, value As String)
        ' Keeps the right edge fixed: with Left 100 and Width 50 the edge is 150, and if the new
        ' text makes Width 80, Left becomes 70. This relies on Width updating as soon as Text
        ' changes.
        Dim old_position As Integer = lbl.Left + lbl.Width
        lbl.Text = value
        lbl.Left = old_position - lbl.Width
    End Sub

    '
    ' WEBSITES/DEFAULT BROWSER
    '
    Public Sub NavigateWebURL(URL As String, Optional browser As String = "default")
        ' Any value other than "default" is treated as a browser executable that receives the URL
        ' as its argument. If starting it throws, the URL goes to the shell's default handler
        ' instead.
        If Not browser = "default" Then
            ' custom browser
            Try
                ' navigate with custom browser
                Process.Start(browser, URL)
            Catch ex As Exception
                ' browser not found, open link with default browser
                Process.Start(URL)
            End Try
        Else
            ' default browser
            Try
                ' Failures to open the default browser are silently ignored.
                Process.Start(URL)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ' check
    Public Function CheckIfMapImageExists(path As String, map_name As String) As String
        ' Returns the extension without its dot, or Nothing. Every check runs and a later match
        ' overwrites an earlier one, so gif beats jpeg, jpg, bmp and png. path is concatenated
        ' directly, so it must end with a separator, e.g. "C:\maps\" & "foo" & ".png".
        Dim ret As String = Nothing
        If My.Computer.FileSystem.FileExists(path & map_name & ".png") Then ret = "png"
        If My.Computer.FileSystem.FileExists(path & map_name & ".bmp") Then ret = "bmp"
        If My.Computer.FileSystem.FileExists(path & map_name & ".jpg") Then ret = "jpg"
        If My.Computer.FileSystem.FileExists(path & map_name & ".jpeg") Then ret = "jpeg"
        If My.Computer.FileSystem.FileExists(path & map_name & ".gif") Then ret = "gif"
        Return ret
    End Function


    Public Function CheckIsValidModFolder(path As String) As Boolean
        Try
            ' Looks only at top-level files. A folder is valid as soon as one file's text after
            ' its last dot is "ff" or "iwd". A missing or unreadable folder yields False.
            For Each File As String In My.Computer.FileSystem.GetFiles(path)
                Dim fileEstensione As String
                Dim parti() As String = Split(File, ".")
                fileEstensione = parti(parti.Length - 1)
                If fileEstensione = "ff" Or fileEstensione = "iwd" Then
                    Return True
                End If
            Next
        Catch ex As Exception
            ' nothing to do
        End Try
        Return False
    End Function

    Public Function GetFileExtension(fileName As String) As String
        Dim estensione As String
        Try
            ' Everything after the last dot: "a.b.iwd" gives "iwd", a name without dots comes back
            ' whole, and a trailing dot gives "".
            Dim parti() As String = Split(fileName, ".")
            estensione = parti(parti.Length - 1)
        Catch ex As Exception
            estensione = ""
        End Try
        Return estensione
    End Function

    Public Function CheckIsModFolderExists(path As String) As Boolean
        Try
            If My.Computer.FileSystem.DirectoryExists(path) = True Then Return True
        Catch ex As Exception
        End Try
        Return False
    End Function

    Public Function GetFileNameFromPath(pathAndFile As String) As String
        ' Mono hands back paths joined with "/"; they are read as the "\" paths of Windows.
        pathAndFile = pathAndFile.Replace("/", "\")
        ' Without a separator the whole string is the file name. Otherwise the last segment is
        ' returned, e.g. "C:/x/y.ff" gives "y.ff".
        If InStr(pathAndFile, "\") <= 0 Then
            Return pathAndFile
        End If
        Dim paths() As String = Split(pathAndFile, "\")
        Return paths(paths.Length - 1)
    End Function

    Public Function GetPathFromPathAndFileName(pathAndFile As String) As String
        ' Slashes are normalised the same way as in GetFileNameFromPath.
        pathAndFile = pathAndFile.Replace("/", "\")
        ' nessuna cartella nel path
        If InStr(pathAndFile, "\") <= 0 Then
            Return ""
        End If
        ' ultimo carattere è un backslash (qualcosa sbagliato!)
        If Right(pathAndFile, 1) = "\" Then
            Return ""
        End If
        ' LastIndexOf is zero-based, so +1 turns it into the length Left needs: "C:\x\y.ff" gives
        ' "C:\x\", keeping the trailing backslash.
        Dim lastBackslash = pathAndFile.LastIndexOf("\") + 1
        Return Left(pathAndFile, lastBackslash)
    End Function

    '
    ' COUNT NUMBER OF MODS S
    '
    Public Function GetModsFoldersNumber_LastScan() As Integer
        ' Returns 0 when modcount.txt is missing or does not hold an integer. An empty file makes
        ' ReadLine return Nothing, the ToString call then throws, and the error is logged.
        Dim n As Integer = 0
        If IO.File.Exists("modcount.txt") Then
            Try
                Dim readtxt As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader("modcount.txt")
                n = CInt(readtxt.ReadLine().ToString)
                readtxt.Close()
            Catch ex As Exception
                LogWriter.WriteDebug("GetModsFoldersNumber_LastScan(), ERROR: " & ex.Message)
            End Try
        End If
        Return n
    End Function

    Public Sub SaveModsFoldersNumber(mods As Integer)
        Try
            ' Overwrites the file with a single line, the format GetModsFoldersNumber_LastScan
            ' reads back.
            My.Computer.FileSystem.WriteAllText("modcount.txt", mods.ToString() & vbCrLf, False)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub CountAndSaveModsFoldersNumber()
        Dim n As Integer
        Try
            ' The total is the number of subfolders in the archive folder plus those in the mods
            ' folder. If either lookup throws, nothing is saved and the old baseline stays.
            n = My.Computer.FileSystem.GetDirectories(Form1.GetArchivieFolder()).Count
            n = n + My.Computer.FileSystem.GetDirectories(Form1.GetCodModsFolder()).Count
            SaveModsFoldersNumber(n)
        Catch
        End Try
    End Sub

    Public Function CountModsFoldersNumber() As Integer
        Dim n As Integer = 0
        Try
            ' Same sum as CountAndSaveModsFoldersNumber but nothing is saved. If the second lookup
            ' throws, the count from the first is returned; if the first throws, 0.
            n = My.Computer.FileSystem.GetDirectories(Form1.GetArchivieFolder()).Count
            n = n + My.Computer.FileSystem.GetDirectories(Form1.GetCodModsFolder()).Count
        Catch
        End Try
        Return n
    End Function

    Public Function CheckIfNewMods() As Boolean
        ' Any difference counts as new mods, even a drop: last 12 and current 11 gives True. The
        ' baseline is not updated here, so CountAndSaveModsFoldersNumber must run to stop this
        ' returning True.
        Dim lastScanNumber As Integer = GetModsFoldersNumber_LastScan()
        Dim currentNumber As Integer = CountModsFoldersNumber()
        LogWriter.WriteDebug("new mods: last=" & lastScanNumber & "current=" & currentNumber)
        If lastScanNumber <> currentNumber Then Return True
        Return False
    End Function

    '
    ' TEXT & STRING FUNCTIONS
    '
    Public Sub addBackSlashToString(ByRef stringa As String)
        ' Mid starting at Length yields the last character, so "\" is appended only when it is not
        ' already there. The change reaches the caller through ByRef.
        If Not Mid(stringa, stringa.Length) = "\" Then stringa = stringa & "\"
    End Sub

    Public Function CheckHttpLinkString(ByRef httpLink As String) As Boolean
        If IsNothing(httpLink) Then Return False
        If httpLink.Length <= 8 Then Return False
        If Left(httpLink, 4) = "www." Then
            httpLink = "http://" & httpLink
            Return True
        ElseIf Left(httpLink, 7) = "http://" Then
            Return True
        ElseIf Left(httpLink, 8) = "https://" Then
            Return True
        Else
            Return False
        End If
        ' fine
    End Function

    '
    ' get list of files from FTP server (subfolders not included)
    '
    Private Function GetFtpFileList(folder As String, userName As String, password As String) As String()
        ' Lists names with the FTP ListDirectory method, one per response line, reading until
        ' ReadLine returns Nothing. There is no Try here, so connection or login errors reach the
        ' caller.
        Dim ftpRequest As FtpWebRequest = FtpWebRequest.Create(folder)
        ftpRequest.Method = WebRequestMethods.Ftp.ListDirectory
        ftpRequest.Credentials = New NetworkCredential(userName, password)
        Dim ResponseStream As System.IO.StreamReader = New StreamReader(ftpRequest.GetResponse().GetResponseStream())
        Dim file As String = ResponseStream.ReadLine()
        Dim fileList As List(Of String) = New List(Of String)
        While Not file Is Nothing
            fileList.Add(file)
            file = ResponseStream.ReadLine()
        End While
        ResponseStream.Close()
        Return fileList.ToArray()
    End Function

    '
    ' DOWNLOAD TEXT FILE FROM WEB
    '
    Public Function DownloadTextFIle(address As String) As String
        Try
            ' Each way out (offline, success, exception) resets Form1's cursor and status label.
            ' The offline and error paths return Nothing.
            If My.Computer.Network.IsAvailable = False Then
                Form1.SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, -1)
                Form1.Cursor = Cursors.Arrow
                Return Nothing
            End If
            Dim client As New WebClient
            Dim reader As New StreamReader(client.OpenRead(address))
            Dim output As String = reader.ReadToEnd()
            reader.Close()
            Form1.Cursor = Cursors.Arrow
            Form1.SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, -1)
            Return output
        Catch ex As Exception
            LogWriter.WriteDebug("DownloadTextFIle(), ERROR: " & ex.Message)
            ' On failure the alert form is also hidden before falling through to Return Nothing.
            AlertForm.HideMe()
            Form1.Cursor = Cursors.Arrow
            Form1.SetStatusLabel(My.Resources.Strings.Form1_DefaultStatusText, -1)
        End Try
        Return Nothing
    End Function

    ' --------------------------------------------------
    ' DATA BASE
    ' --------------------------------------------------

    Public Function int2bool(value As Integer) As Boolean
        ' Only exactly 1 maps to True; 0, 2 and -1 all give False.
        If value = 1 Then Return True
        Return False
    End Function

    Public Function bool2int(value As Boolean) As Integer
        If value = True Then Return 1
        Return 0
    End Function

    ' AAAAMMGG to GG/MM/AA
    Public Function db2data(datadb As String) As String
        ' Fixed offsets: characters 6-7 become the day, 4-5 the month and 2-3 the two-digit year.
        ' Input shorter than eight characters throws ArgumentOutOfRangeException.
        Return datadb.Substring(6, 2) & "/" & datadb.Substring(4, 2) & "/" & datadb.Substring(2, 2)
    End Function

    ' AAAAMMGG to date object
    Public Function db2dateClass(datetime As String) As DateTime
        Dim formatos = New String() {"dd/MM/yy", "d/M/yyyy", "dd-MM-yyyy"}
        ' db2data always produces the "dd/MM/yy" shape, so only the first pattern can match. The
        ' two-digit year is expanded by the invariant culture's calendar.
        Return System.DateTime.ParseExact(db2data(datetime), formatos, System.Globalization.DateTimeFormatInfo.InvariantInfo, System.Globalization.DateTimeStyles.None)

    End Function

    Public Function parseStringForParameter(str As String) As String
        ' nota: il carattere "&" non può venire salvato con l'adapter
        Return str.Replace("'", "^apex^").Replace("""", "^dqut^").Replace("&", "^ecom^").Replace(vbCrLf, "^crlf^")
    End Function

    ' --------------------------------------------------
    ' HTML 
    ' --------------------------------------------------

    Public Function html_getHead(title As String) As String
        ' Returns the opening markup through <body> and leaves the body open for
        ' html_getMapListHeader and the rows; html_getMapListFooter closes it.
        Return "<style>body{font-family: Arial, Helvetica, sans-serif;} table{border-spacing:0;border-collapse:collapse;} table td, table th{border:1px solid grey; padding: 2px;} table th{text-align:center;font-weight:bold;}img.thumb{width:80px;border:0px;}button, input[type=submit]{text-align:center;font-weight:bold;padding:8px;font-family:Arial, Helvetica, sans-serif;font-size:14px;font-weight:bold;cursor:pointer;background:blue;color:white;}</style>" _
        & "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD HTML 4.01><html><head><title>" & title & "</title></head><body>"
    End Function

    Public Function html_getMapListHeader(title As String, topArea As String, numberOfMaps As Integer) As String

        Dim output As String = html_getHead(title)
        If topArea.Length > 0 Then
            output = output & topArea
        End If
        ' The heading shows the title with the count, e.g. "Maps (42)". The four header cells line
        ' up with the four cells html_getMapListRow emits.
        output = output & "<h3>" & title & " (" & numberOfMaps & ")</h3>" & vbCrLf & "<table><tr><th>n°</th><th>&nbsp;</th><th>" & My.Resources.Strings.Html_MapName & "</th><th>" & My.Resources.Strings.Html_MapDownloadLink & "</th></tr>"
        Return output
    End Function

    Public Function html_getMapListRow(id As String, name As String, link As String, image As String) As String

        ' Each row has four cells, and an empty image or link becomes "---". image and link must
        ' not be Nothing, since their Length is read. The thumbnail links to the full image.
        Dim output As String = "<tr><td align=""right"">" & id & "</td>"
        If image.Length > 0 Then
            output = output & "<td><a href=""" & image & """ target=""_new""><img src=""" & image & """ class=""thumb"" /></a></td>"
        Else
            output = output & "<td>---</td>"
        End If
        output = output & "<td>" & name & "</td>"
        If link.Length > 0 Then
            output = output & "<td><a href=""" & link & """ target=""_new"">" & link & "</a></td>"
        Else
            output = output & "<td>---</td>"
        End If
        output = output & "</tr>"
        Return output
    End Function

    Public Function html_getMapListFooter() As String

        ' Closes the table, body and html opened by the header helpers.
        Return "</table></body></html>"
    End Function

    ' --------------------------------------------------
    ' PATH
    ' --------------------------------------------------

    Public Function appPath(Optional path As String = "") As String
        ' The "\" is always inserted, so appPath() returns the startup folder with a trailing
        ' backslash.
        Return Application.StartupPath & "\" & path
    End Function

    Public Function docPath(Optional path As String = "") As String
        ' Points to a folder named by Statics.AppData_Folder inside the user's Documents.
        Return My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Statics.AppData_Folder & "\" & path
    End Function

    ' --------------------------------------------------
    ' SHARED METHODS
    ' --------------------------------------------------

    ' esegue come amministratore una procedura
    Public Function runAsAdmin(file As String) As Boolean
        ' The "runas" verb asks Windows to elevate the process. Any start failure, such as the
        ' user declining the elevation prompt, returns False.
        Dim proc As New ProcessStartInfo
        proc.Verb = "runas"
        proc.FileName = file
        Try
            Process.Start(proc)
        Catch
            Return False
        End Try
        Return True
    End Function

    Public Sub setComboBoxFromStringArray(ByRef combo As ComboBox, arr() As String, Optional sort As Boolean = False, Optional first_string As String = "")
        ' Array.Sort reorders the caller's array in place. Items are appended after any already in
        ' the combo, with first_string placed before the array items.
        If sort = True Then System.Array.Sort(arr)
        If first_string.Length > 0 Then
            combo.Items.Add(first_string)
        End If
        For i = 0 To arr.Count - 1
            combo.Items.Add(arr(i))
        Next
    End Sub

End Module
