' Replacement for the maker's LibraryGlobal.LicenceKeyManagement, which can't be had. Its key
' check is a stand-in that refuses every licence, so the program stays "Shareware".

Public Module LicenceKeyManagement

    ''' <summary>
    ''' The text put before the beta number.
    ''' </summary>
    Public Const cBETA As String = "Beta "

    Public BetaEdition As Integer = 0

    Public currentLicence As ClassLicence = Nothing

    Public Class ClassLicence

        ''' <summary>
        ''' The callers' arguments are accepted and unused: their meaning isn't shown.
        ''' </summary>
        Public Sub New(ByVal logIt As Boolean, ByVal theOption As Boolean)
        End Sub

        Public ReadOnly Property CustomerLabel1 As String

        Public ReadOnly Property CustomerLabel2 As String

        ''' <summary>
        ''' Reads the licence file; False when it can't be read.
        ''' </summary>
        Public Function OpenKeys(ByVal theFile As String) As Boolean
            Try
                File.ReadAllBytes(theFile)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Stand-in for the maker's key check, which can't be had: every licence is refused.
        ''' </summary>
        Public Function CheckLicence(ByVal theTitle As String) As Boolean
            Return False
        End Function

    End Class

End Module
