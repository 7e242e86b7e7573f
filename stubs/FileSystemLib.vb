' Replacement for the maker's LibraryGlobal.FileSystemLib, which can't be had.

''' <summary>
''' Folder paths and file copies.
''' </summary>
Public Module FileSystemLib

    ''' <summary>
    ''' Gives the folder path ending with the directory separator. The callers' other argument
    ''' is accepted and unused: its meaning isn't shown.
    ''' </summary>
    Public Function CheckPath(ByVal thePath As String, ParamArray ByVal theOptions() As Object) As String
        If thePath.EndsWith(Path.DirectorySeparatorChar) Then Return thePath
        Return thePath & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Gives the folder path without its ending directory separator.
    ''' </summary>
    Public Function UnCheckPath(ByVal thePath As String) As String
        Return thePath.TrimEnd(Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Copies the file over any older target, making the target's folder when missing. The
    ''' target may use backslashes. The callers' other arguments are accepted and unused.
    ''' </summary>
    Public Sub CopyTheFile(ByVal theSource As String, ByVal theTarget As String, ParamArray ByVal theOptions() As Object)
        theTarget = theTarget.Replace("\"c, Path.DirectorySeparatorChar)
        Directory.CreateDirectory(Path.GetDirectoryName(theTarget))
        File.Copy(theSource, theTarget, True)
    End Sub

End Module
