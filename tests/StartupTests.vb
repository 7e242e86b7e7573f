''' <summary>
''' The jobs of Sub Main, each through a start of the built program.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub FirstStartSetsUpTheProgramFolderAndOpensTheMainWindowOnNoDatabase()
        ' The fresh copy has no Preferences.xml, so every setting starts from its default.
        Using theRun As New ProgramRun()
            Dim theLog As String = theRun.StartAndWait()
            ' Each step must appear in the log under the source "Main"; the last one is logged
            ' when the licence file is absent.
            For Each theStep As String In {"Backup...", "Log...", "Language...", "Building generic Labels database...", "Configuration...",
                                           "Licence file does not exist. Activation of the default mode: Shareware"}
                Assert.Contains("[Main] " & theStep, theLog)
            Next
            ' The title, database label and "Aucun" are French because France is the default
            ' language and no database folder exists yet.
            Assert.Contains("Gestionnaire de contacts - Carnet d'adresses: Aucun", theLog)
            Assert.True(Directory.Exists(Path.Combine(theRun.Folder, "Backup")))
            Assert.Equal("Shareware", theRun.ReadPreference("Licence", "Label2"))
            Dim theLabels = XElement.Load(Path.Combine(theRun.Folder, "Language", "Language.xml")).Elements("Label").Select(Function(l) l.@Name)
            ' The order is the registration order: AddLabel appends, so the library's generic
            ' label comes before the two address book labels.
            Assert.Equal({"None", "AddressBookTitle", "AddressBookDatabase"}, theLabels)
        End Using
    End Sub

    <Fact>
    Public Sub SecondCopyExitsWithoutMainWindow()
        Using theRun As New ProgramRun()
            theRun.StartAndWait()
            ' The first copy still holds the lock file, so this copy should exit on its own within
            ' 30 seconds.
            Dim theSecond As Process = theRun.Start()
            Assert.True(theSecond.WaitForExit(30000))
            ' The pause gives late log writes time to land. Equal first and last indexes mean the
            ' main-window line was written only once.
            Threading.Thread.Sleep(1000)
            Dim theLog As String = theRun.ReadLog()
            Assert.Equal(theLog.IndexOf("Main window opened"), theLog.LastIndexOf("Main window opened"))
        End Using
    End Sub

    <Fact>
    Public Sub MissingBackupFolderIsReplacedByTheDefaultAndSaved()
        Using theRun As New ProgramRun("<Backup><BackupFolder>/nonexistent/Backup</BackupFolder></Backup>")
            theRun.StartAndWait()
            Dim theDefault As String = Path.Combine(theRun.Folder, "Backup")
            ' The saved default is compared exactly as Path.Combine builds it, with no ending
            ' separator.
            Assert.Equal(theDefault, theRun.ReadPreference("Backup", "BackupFolder"))
            Assert.True(Directory.Exists(theDefault))
        End Using
    End Sub

    ''' <summary>
    ''' Log False stops the steps read after it, while an error (an unreadable licence file, too
    ''' large to read) is still logged.
    ''' </summary>
    <Fact>
    Public Sub LogOffLogsErrorsOnly()
        Using theRun As New ProgramRun("<Global><Log>False</Log></Global>")
            Using theLicence As New FileStream(Path.Combine(theRun.Folder, "Licence.lic"), FileMode.Create)
                ' At 3 × 1024³ = 3,221,225,472 bytes, the file exceeds what File.ReadAllBytes can
                ' return, so OpenKeys gives False.
                theLicence.SetLength(3L * 1024 * 1024 * 1024)
            End Using
            ' The run waits for the error line, which must reach the log even with Log False.
            Dim theLog As String = theRun.StartAndWait("Main- unable to open Licence file.")
            Assert.Contains("[Main] Backup...", theLog)
            ' "Backup..." is logged before the Log preference is read, and "Language..." after it.
            Assert.DoesNotContain("[Main] Language...", theLog)
        End Using
    End Sub

    <Fact>
    Public Sub ExistingLanguageFileIsLoadedWithoutRebuildInTheChosenLanguage()
        Using theRun As New ProgramRun("<Global><Language>English</Language></Global>")
            Directory.CreateDirectory(Path.Combine(theRun.Folder, "Language"))
            Dim theFile As String = Path.Combine(theRun.Folder, "Language", "Language.xml")
            ' The file holds only one label, so GetLabel returns the bare names for
            ' "AddressBookDatabase" and "None", as the next check expects.
            Dim theLabels As String = "<Language><Label Name=""AddressBookTitle"" France=""Carnet"" English=""Book"" /></Language>"
            File.WriteAllText(theFile, theLabels)
            Dim theLog As String = theRun.StartAndWait()
            Assert.Contains("Main window opened: Book - AddressBookDatabase: None", theLog)
            Assert.DoesNotContain("Building", theLog)
            ' An unchanged file shows that the labels were neither rebuilt nor written back.
            Assert.Equal(theLabels, File.ReadAllText(theFile))
        End Using
    End Sub

    <Fact>
    Public Sub ReadableLicenceIsRefusedAndStaysShareware()
        Using theRun As New ProgramRun("<Licence><Label1>Customer</Label1></Licence>")
            ' A readable key passes OpenKeys but CheckLicence refuses it. No "Licence file"
            ' message is logged, Label1 is removed and Label2 is "Shareware".
            File.WriteAllText(Path.Combine(theRun.Folder, "Licence.lic"), "KEY")
            Dim theLog As String = theRun.StartAndWait()
            Assert.DoesNotContain("Licence file", theLog)
            Assert.Null(theRun.ReadPreference("Licence", "Label1"))
            Assert.Equal("Shareware", theRun.ReadPreference("Licence", "Label2"))
        End Using
    End Sub

    ''' <summary>
    ''' An existing LastDatabase is opened; a gone one is found again by its folder name under the
    ''' program folder; with AutomaticOpenLastDatabase False none is opened.
    ''' </summary>
    <Theory>
    <InlineData("Contacts", True, "Contacts")>
    <InlineData("/nonexistent/Contacts", True, "Contacts")>
    <InlineData("Contacts", False, Nothing)>
    Public Sub LastDatabaseIsOpened(ByVal theStored As String, ByVal theAutomatic As Boolean, ByVal theOpened As String)
        Using theRun As New ProgramRun()
            Dim theFolder As String = Path.Combine(theRun.Folder, "Contacts")
            Directory.CreateDirectory(theFolder)
            ' Path.Combine keeps a rooted second part as it is. "Contacts" therefore lands under
            ' the program folder, and "/nonexistent/Contacts" stays outside it.
            theStored = Path.Combine(theRun.Folder, theStored)
            ' The Boolean joins as "True" or "False", which Convert.ChangeType parses back when
            ' read against a Boolean default.
            File.WriteAllText(Path.Combine(theRun.Folder, "Preferences.xml"), "<Preferences><Global><LastDatabase>" & theStored &
                              "</LastDatabase><AutomaticOpenLastDatabase>" & theAutomatic & "</AutomaticOpenLastDatabase></Global></Preferences>")
            Dim theLog As String = theRun.StartAndWait()
            ' Ending the match with a line break makes the opened path end the log line.
            Assert.Contains("Carnet d'adresses: " & If(theOpened Is Nothing, "Aucun", theFolder) & Environment.NewLine, theLog)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutSplashScreenReachesTheMainWindow()
        Using theRun As New ProgramRun("<Global><SplashScreen>False</SplashScreen></Global>")
            ' Starting without the splash must log no error anywhere.
            Assert.DoesNotContain("[Error]", theRun.StartAndWait())
        End Using
    End Sub

End Class
