' Replacement for the maker's LibraryGlobal.LanguageMgnt, which can't be had.

''' <summary>
''' Labels with a text for each language ("France", the default, and "English"), kept in a
''' language file such as &lt;Language&gt;&lt;Label Name="None" France="Aucun" English="None" /&gt;&lt;/Language&gt;.
''' </summary>
Public Module LanguageMgnt

    Private languageFile As String = Nothing

    Private labels As New XElement("Language")

    Private currentLanguage As String = "France"

    ''' <summary>
    ''' Reads the labels of the file; False when it can't. The callers' other arguments are
    ''' accepted and unused.
    ''' </summary>
    Public Function LoadAppLanguage(ByVal theFile As String, ParamArray ByVal theOptions() As Object) As Boolean
        Try
            labels = XElement.Load(theFile)
            languageFile = theFile
            Return True
        Catch ex As Exception
            AddError("LanguageMgnt- loading language file operation failed." & "|" & theFile & "|" & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Registers the library's generic labels.
    ''' </summary>
    Public Sub LoadAllLibraryLabels(ByVal logIt As Boolean)
        AddLabel("None", "Aucun", "None")
    End Sub

    ''' <summary>
    ''' Registers a label, replacing any of the same name.
    ''' </summary>
    Public Sub AddLabel(ByVal theName As String, ByVal theFrance As String, ByVal theEnglish As String)
        labels.Elements("Label").Where(Function(l) l.@Name = theName).Remove()
        labels.Add(<Label Name=<%= theName %> France=<%= theFrance %> English=<%= theEnglish %>/>)
    End Sub

    ''' <summary>
    ''' The label's text in the chosen language, its French text when it has none in that
    ''' language, or its name when there is no such label.
    ''' </summary>
    Public Function GetLabel(ByVal theName As String) As String
        Dim theLabel As XElement = labels.Elements("Label").FirstOrDefault(Function(l) l.@Name = theName)
        If theLabel Is Nothing Then Return theName
        Return If(theLabel.Attribute(currentLanguage), theLabel.Attribute("France")).Value
    End Function

    Public Sub WriteLanguageToFile()
        labels.Save(languageFile)
    End Sub

    Public Sub SetDefaultLanguage(ByVal theLanguage As String)
        currentLanguage = theLanguage
    End Sub

End Module
