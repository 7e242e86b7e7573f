Namespace myCustomer

    ''' <summary>
    ''' The Contact Manager's program folder and the labels of its address book window.
    ''' </summary>
    Public Module AddressBookMgnt

        ''' <summary>
        ''' Set by Main; it ends with the directory separator.
        ''' </summary>
        Public ProgramMainDir As String = Nothing

        ''' <summary>
        ''' Registers, in French and English, the labels that AddressBookForm shows.
        ''' </summary>
        Public Sub LoadAllAddressBookLabels(ByVal logIt As Boolean)
            LanguageMgnt.AddLabel("AddressBookTitle", "Gestionnaire de contacts", "Contact Manager")
            LanguageMgnt.AddLabel("AddressBookDatabase", "Carnet d'adresses", "Address book")
        End Sub

    End Module

End Namespace
