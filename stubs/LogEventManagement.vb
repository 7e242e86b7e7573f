' Replacement for the maker's LibraryGlobal.LogEventManagement, which can't be had.

''' <summary>
''' The event log: one dated line a message in the file EventLog.txt of the log folder.
''' </summary>
Public Module LogEventManagement

    Public Enum TypeOfLog
        Information
    End Enum

    Private logFile As String = Nothing

    ''' <summary>
    ''' Lines written before the log folder is known; they go to the file when it is.
    ''' </summary>
    Private ReadOnly waitingLines As New List(Of String)

    Public Sub WriteTheLog(ByVal theText As String, ByVal theSource As String)
        Dim theLine As String = Format(Now, "yyyy-MM-dd HH:mm:ss") & " [" & theSource & "] " & theText
        If logFile Is Nothing Then
            waitingLines.Add(theLine)
        Else
            File.AppendAllText(logFile, theLine & Environment.NewLine)
        End If
    End Sub

    ''' <summary>
    ''' Makes the folder, created when missing, the log's home. The callers' other arguments are
    ''' accepted and unused: their meaning isn't shown.
    ''' </summary>
    Public Sub ChangeLogDirectory(ByVal theDirectory As String, ParamArray ByVal theOptions() As Object)
        Directory.CreateDirectory(theDirectory)
        logFile = CheckPath(theDirectory) & "EventLog.txt"
        File.AppendAllLines(logFile, waitingLines)
        waitingLines.Clear()
    End Sub

End Module
