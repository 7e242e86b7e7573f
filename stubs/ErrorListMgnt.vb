' Replacement for the maker's LibraryGlobal.ErrorListMgnt, which can't be had.

''' <summary>
''' The errors met while the program runs.
''' </summary>
Public Module ErrorListMgnt

    Private ReadOnly errorList As New List(Of String)

    ''' <summary>
    ''' Keeps the message and writes it to the log, whatever the Log preference; nothing is shown.
    ''' The callers' other arguments are accepted and unused: their meaning isn't shown.
    ''' </summary>
    Public Sub AddError(ByVal theMessage As String, ParamArray ByVal theOptions() As Object)
        errorList.Add(theMessage)
        WriteTheLog(theMessage, "Error")
    End Sub

End Module
