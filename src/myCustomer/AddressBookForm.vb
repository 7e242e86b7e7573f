Namespace myCustomer

    ''' <summary>
    ''' Main window: the address book that it is given.
    ''' </summary>
    Public Class AddressBookForm

        ''' <summary>
        ''' Shows the database folder, or the "None" label when the path is Nothing or the folder
        ''' is missing. The program folder, the third argument and the language rebuild flag are
        ''' accepted and unused.
        ''' </summary>
        Public Sub New(ByVal theProgramDir As String, ByVal theDatabase As String, ByVal theOption As Boolean, ByVal logIt As Boolean, ByVal theRecreateLanguage As Boolean)
            ' This call is required by the designer.
            InitializeComponent()
            Me.Text = LanguageMgnt.GetLabel("AddressBookTitle")
            If Not Directory.Exists(theDatabase) Then theDatabase = LanguageMgnt.GetLabel("None")
            LabelDatabase.Text = LanguageMgnt.GetLabel("AddressBookDatabase") & ": " & theDatabase
            If logIt Then LogEventManagement.WriteTheLog("Main window opened: " & Me.Text & " - " & LabelDatabase.Text, "AddressBook")
        End Sub

    End Class

End Namespace
