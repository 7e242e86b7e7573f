' Replacement for the maker's LibraryGlobal.PreferencesMgnt, which can't be had.

''' <summary>
''' Preferences by section and key, kept in the file Preferences.xml of one folder, e.g.
''' &lt;Preferences&gt;&lt;Global&gt;&lt;Log&gt;false&lt;/Log&gt;&lt;/Global&gt;&lt;/Preferences&gt;.
''' </summary>
Public Module PreferencesMgnt

    Private preferencesFile As String = Nothing

    Private preferences As New XElement("Preferences")

    ''' <summary>
    ''' Keeps the preferences in the given folder and loads them; False when the file there
    ''' can't be read, and the preferences are then empty.
    ''' </summary>
    Public Function ChangePrefsDirectory(ByVal theDirectory As String, ByVal logIt As Boolean) As Boolean
        preferencesFile = CheckPath(theDirectory) & "Preferences.xml"
        preferences = New XElement("Preferences")
        Try
            If File.Exists(preferencesFile) Then preferences = XElement.Load(preferencesFile)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The stored value as the default's type, the stored text when the default is Nothing, or
    ''' the default when none is stored.
    ''' </summary>
    Public Function GetPreferences(ByVal theKey As String, ByVal theDefault As Object, ByVal theSection As String) As Object
        Dim theValue As XElement = preferences.Element(theSection)?.Element(theKey)
        If theValue Is Nothing Then Return theDefault
        If theDefault Is Nothing Then Return theValue.Value
        Return Convert.ChangeType(theValue.Value, theDefault.GetType(), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Stores the value, or removes it when it is Nothing, and saves the file at once.
    ''' </summary>
    Public Sub SetPreferences(ByVal theKey As String, ByVal theValue As Object, ByVal theSection As String)
        If preferences.Element(theSection) Is Nothing Then preferences.Add(New XElement(theSection))
        preferences.Element(theSection).SetElementValue(theKey, theValue)
        If preferencesFile IsNot Nothing Then preferences.Save(preferencesFile)
    End Sub

End Module
