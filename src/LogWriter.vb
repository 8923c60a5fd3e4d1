''' <summary>
''' Writes timestamped lines to a log file and to a debug file, each only while its flag is True;
''' both flags start False. SetLogFile and SetDebugile pass "folder\name" through docPath and create
''' the folder, and every write passes the stored path through docPath again. WriteLog and
''' WriteDebug append a Now() prefix to each line, while WriteDebug with Nothing appends a
''' near-empty line instead. ClearDebug truncates the debug file and starts it with the given
''' header, or with "Start debug:" when the header is Nothing.
''' </summary>
Module LogWriter
    Public ENABLE_DEBUG As Boolean = False
    Public ENABLE_LOG As Boolean = False
    Dim LOGFILE As String = "log.txt"
    Dim DEBUGFILE As String = "debug.txt"

    Private Sub CreateLogFolder(logFolder As String)
        My.Computer.FileSystem.CreateDirectory(logFolder)
    End Sub

    Sub SetLogFile(logFolder As String, logFileName As String)
        LOGFILE = docPath(logFolder & "\" & logFileName)
        CreateLogFolder(logFolder)
    End Sub

    Sub SetDebugile(logFolder As String, logFileName As String)
        DEBUGFILE = docPath(logFolder & "\" & logFileName)
        CreateLogFolder(logFolder)
    End Sub

    Sub WriteLog(ByVal message As String)
        If ENABLE_LOG Then My.Computer.FileSystem.WriteAllText(docPath(LOGFILE), Now() & ": " & message & vbNewLine, True)
    End Sub

    Sub WriteDebug(ByVal message As String)
        If ENABLE_DEBUG Then
            If message Is Nothing Then
                My.Computer.FileSystem.WriteAllText(docPath(DEBUGFILE), " " & vbNewLine, True)
            Else
                My.Computer.FileSystem.WriteAllText(docPath(DEBUGFILE), Now() & ": " & message & vbNewLine, True)
            End If
        End If
    End Sub

    Sub ClearDebug(ByVal header As String)
        If ENABLE_DEBUG Then
            If header Is Nothing Then
                My.Computer.FileSystem.WriteAllText(docPath(DEBUGFILE), Now() & ": " & "Start debug:" & vbNewLine, False)
            Else
                My.Computer.FileSystem.WriteAllText(docPath(DEBUGFILE), Now() & ": " & header & vbNewLine, False)
            End If
        End If
    End Sub

End Module
