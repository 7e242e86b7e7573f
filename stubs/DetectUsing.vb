' Replacement for the maker's Library.Tool.DetectUsing, which can't be had.

Namespace Global.Library.Tool

    ''' <summary>
    ''' Tells whether another copy of the program runs, by a lock on the file
    ''' "&lt;program&gt;.exe.lock" beside the program that the first copy holds until it ends.
    ''' </summary>
    Public Class DetectUsing

        Private Shared lockStream As FileStream = Nothing

        ''' <summary>
        ''' True when another copy holds the lock; False for the copy that holds it, however
        ''' often it asks.
        ''' </summary>
        Public Function CheckUsing() As Boolean
            If lockStream IsNot Nothing Then Return False
            Dim theStream As New FileStream(Reflection.Assembly.GetEntryAssembly().Location & ".lock", FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
            Try
                theStream.Lock(0, 1)
                lockStream = theStream
                Return False
            Catch ex As IOException
                theStream.Dispose()
                Return True
            End Try
        End Function

    End Class

End Namespace
