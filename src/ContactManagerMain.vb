' Starts the contact manager: it checks that no other instance is running, prepares the
' preferences, backup, log and language folders under the startup directory, applies licence
' labels and the language, picks the database to reopen, and then runs the address book form. A
' splash screen held in the shared SplashViewStart field shows progress. SplashScreenBusy writes
' each step both to that screen and to the log. CloseSplashScreen runs just before Application.Run
' so the dialog does not stay over the main form. Failures are recorded through ErrorListMgnt
' rather than thrown to the caller.
Imports System.IO
Imports LibraryGlobal

''' <summary>
''' Principal class that load the main software application form.
''' </summary>
Public Module ContactManagerMain

    ''' <summary>
    ''' Source label passed with every entry that logIt writes.
    ''' </summary>
    Private Const InfoLabel As String = "Main"

    ''' <summary>
    ''' Starts True so the steps before the Log preference is read are logged; Main then replaces it
    ''' with the stored preference and passes it on to the libraries and the main form.
    ''' </summary>
    Private logActivity As Boolean = True

    ''' <summary>
    ''' Stays Nothing when the SplashScreen preference is off, in which case SplashScreenBusy only
    ''' logs.
    ''' </summary>
    Public SplashViewStart As SplashScreenDialog = Nothing

    ''' <summary>
    ''' Main entrance of the software.
    ''' </summary>
    <STAThread()> _
    Public Sub Main()
        Try
            'First force to free version
            LicenceKeyManagement.BetaEdition = 0
            Application.EnableVisualStyles()
            '================= declaration main directory

            myCustomer.AddressBookMgnt.ProgramMainDir = LibraryGlobal.FileSystemLib.CheckPath(Application.StartupPath, False)
            ' The same detector is queried at three points during startup; whenever it reports
            ' another running instance and no debugger is attached, Main returns without opening
            ' the form.
            Dim DetectUsing As New Library.Tool.DetectUsing
            'check application running twice
            If DetectUsing.CheckUsing And Not System.Diagnostics.Debugger.IsAttached Then 'Cancel due to debug
                Exit Sub
            End If
            'start the changing directory
            If Not LibraryGlobal.PreferencesMgnt.ChangePrefsDirectory(myCustomer.AddressBookMgnt.ProgramMainDir, logActivity) Then
                ErrorListMgnt.AddError("Main- opening preferences file operation failed." & _
                                                "|" & myCustomer.AddressBookMgnt.ProgramMainDir, True, False, True, True, LogEventManagement.TypeOfLog.Information)
            End If
            'Launch Splash Screen
            If LibraryGlobal.PreferencesMgnt.GetPreferences("SplashScreen", True, "Global") Then BuildSplashScreen()

            '===================building a default backup directory
            SplashScreenBusy("Backup...")
            ' The default is the Backup folder under the program directory. A stored folder that
            ' no longer exists is replaced by that default and the preference is rewritten, then
            ' the folder is created if needed.
            Dim theBackupDirectory As String = LibraryGlobal.PreferencesMgnt.GetPreferences("BackupFolder", myCustomer.AddressBookMgnt.ProgramMainDir & "Backup", "Backup")
            If Not Directory.Exists(theBackupDirectory) Then
                theBackupDirectory = myCustomer.AddressBookMgnt.ProgramMainDir & "Backup"
                LibraryGlobal.PreferencesMgnt.SetPreferences("BackupFolder", theBackupDirectory, "Backup")
            End If
            If Not Directory.Exists(theBackupDirectory) Then Directory.CreateDirectory(theBackupDirectory)
            ' Read only after the preferences directory has been set, so every earlier call used
            ' the initial True value.
            logActivity = LibraryGlobal.PreferencesMgnt.GetPreferences("Log", logActivity, "Global")
            SplashScreenBusy("Log...")
            'start log 
            LibraryGlobal.LogEventManagement.ChangeLogDirectory(myCustomer.AddressBookMgnt.ProgramMainDir & "Log", False, theBackupDirectory, Nothing)
            'check application running twice
            If DetectUsing.CheckUsing And Not System.Diagnostics.Debugger.IsAttached Then 'Cancel due to debug
                Exit Sub
            End If
            ' check label language file
            SplashScreenBusy("Language...")
            ' Set when the language file had to be copied from the startup directory; it triggers
            ' rebuilding and writing all labels and is also passed to the main form.
            Dim theRecreateLanguage As Boolean = False
            Dim theDirectoryLangFile As String = myCustomer.AddressBookMgnt.ProgramMainDir & "Language\Language.xml"
            If Not File.Exists(theDirectoryLangFile) Then
                SplashScreenBusy("Language: " & theDirectoryLangFile)
                theRecreateLanguage = True
                LibraryGlobal.FileSystemLib.CopyTheFile(LibraryGlobal.FileSystemLib.CheckPath(Application.StartupPath) & "Language.xml", theDirectoryLangFile, True, True, "sav")
            End If
            ' Labels are regenerated only when loading succeeds and the file was freshly copied;
            ' an existing file is loaded as is.
            If LanguageMgnt.LoadAppLanguage(theDirectoryLangFile, logActivity, theBackupDirectory) Then
                If theRecreateLanguage Then
                    SplashScreenBusy("Building generic Labels database...")
                    LanguageMgnt.LoadAllLibraryLabels(logActivity)
                    SplashScreenBusy("Building Contact Manager Labels database...")
                    myCustomer.AddressBookMgnt.LoadAllAddressBookLabels(logActivity)
                    SplashScreenBusy("Writing Labels database... please wait a long time :-)")
                    LanguageMgnt.WriteLanguageToFile()
                End If
            End If

            'licence management
            'check if licence file exist
            SetPreferencesLicence(myCustomer.AddressBookMgnt.ProgramMainDir)
            SplashScreenBusy("Configuration...")

            ' Nothing means no database is opened at start, which is the result when automatic
            ' reopening is off or no LastDatabase is stored.
            Dim theLastDatabase As String = Nothing

            If LibraryGlobal.PreferencesMgnt.GetPreferences("AutomaticOpenLastDatabase", True, "Global") Then
                theLastDatabase = LibraryGlobal.PreferencesMgnt.GetPreferences("LastDatabase", theLastDatabase, "Global")
                ' When the stored database folder is missing, only its last path segment is kept
                ' and looked up under the program directory. For example, a stored D:\Old\Contacts
                ' becomes ProgramMainDir & "Contacts" if that folder exists; otherwise the stored
                ' path is passed on unchanged.
                If Not Directory.Exists(theLastDatabase) And Len(theLastDatabase) > 0 Then
                    'be sure the actual appname is the same as stored in xml file
                    Dim theListDirectory() As String = Split(LibraryGlobal.FileSystemLib.UnCheckPath(theLastDatabase), Path.DirectorySeparatorChar)
                    If Directory.Exists(myCustomer.AddressBookMgnt.ProgramMainDir & theListDirectory(theListDirectory.Count - 1)) Then  'or it's the same name of the executing software
                        theLastDatabase = myCustomer.AddressBookMgnt.ProgramMainDir & theListDirectory(theListDirectory.Count - 1)
                    End If
                End If
            End If
            'set language
            LanguageMgnt.SetDefaultLanguage(LibraryGlobal.PreferencesMgnt.GetPreferences("Language", "France", "Global"))
            'check application running twice
            If DetectUsing.CheckUsing And Not System.Diagnostics.Debugger.IsAttached Then 'Cancel due to debug
                Exit Sub
            End If
            'close splash screen
            CloseSplashScreen()

            Application.Run(New myCustomer.AddressBookForm(myCustomer.AddressBookMgnt.ProgramMainDir, theLastDatabase, False, logActivity, theRecreateLanguage))
        Catch ex As Exception
            ErrorListMgnt.AddError("Main- starting Main Program operation failed." & _
                                            "|" & ex.Message, True, False, True, True, LogEventManagement.TypeOfLog.Information)
        End Try
    End Sub

#Region "Log"

    ''' <summary>
    ''' Writes only when logging is enabled, unless forceIt is True; a failure while logging is
    ''' recorded rather than rethrown.
    ''' </summary>
    Private Sub logIt(ByVal theInformation As String, Optional ByVal forceIt As Boolean = False)
        Try
            If logActivity Or forceIt Then

                LogEventManagement.WriteTheLog(theInformation, InfoLabel)
            End If
        Catch ex As Exception
            ErrorListMgnt.AddError("Main- logging information operation failed: " & theInformation & "|" & ex.Message)
        End Try
    End Sub

#End Region

#Region "Licence Management"

    ''' <summary>
    ''' Resets the two licence labels to the shareware defaults. It replaces them with the customer
    ''' labels only when Licence.lic exists in theMainDir, opens successfully and validates against
    ''' the application title. Any other outcome keeps the defaults.
    ''' </summary>
    Private Sub SetPreferencesLicence(ByVal theMainDir As String)
        Try
            Preferencesmgnt.SetPreferences("Label" & CStr(1), Nothing, "Licence")
            Preferencesmgnt.SetPreferences("Label" & CStr(2), "Shareware", "Licence")

            ' Drops any earlier licence object so that a new one is created on every call.
            If LicenceKeyManagement.currentLicence IsNot Nothing Then LicenceKeyManagement.currentLicence = Nothing
            LicenceKeyManagement.currentLicence = New LibraryGlobal.LicenceKeyManagement.ClassLicence(logActivity, False)
            If File.Exists(theMainDir & "Licence.lic") Then  'is there a licence file
                If LicenceKeyManagement.currentLicence IsNot Nothing Then
                    If Not LicenceKeyManagement.currentLicence.OpenKeys(theMainDir & "Licence.lic") Then
                        'Output the error message
                        ErrorListMgnt.AddError("Main- unable to open Licence file. Please check source directory." & _
                                                        "|" & theMainDir)
                    ElseIf LicenceKeyManagement.currentLicence.CheckLicence(My.Application.Info.Title) Then 'recording the label in title in preferences manager
                        PreferencesMgnt.SetPreferences("Label" & CStr(1), LicenceKeyManagement.currentLicence.CustomerLabel1, "Licence")
                        PreferencesMgnt.SetPreferences("Label" & CStr(2), LicenceKeyManagement.currentLicence.CustomerLabel2, "Licence")
                    End If
                Else
                    ErrorListMgnt.AddError("Main- unable to allocate Licence object from file." & _
                                                        "|" & theMainDir & "Licence.lic")
                End If
            Else 'no readable licence file
                logIt("Licence file does not exist. Activation of the default mode: Shareware")
            End If
        Catch ex As Exception
            ErrorListMgnt.AddError("Main- setting Licence Preference operation failed." & _
                                            "|" & ex.Message)
        End Try

    End Sub


#End Region

#Region "Splash Screen"

    ''' <summary>
    ''' Logs the message even when no splash screen exists, so startup steps reach the log
    ''' regardless of the SplashScreen preference.
    ''' </summary>
    Public Sub SplashScreenBusy(Optional ByVal theMsg As String = Nothing)
        Try
            logIt(theMsg)
            If SplashViewStart IsNot Nothing Then
                SplashViewStart.SetText(theMsg)
            End If
        Catch ex As Exception
            ErrorListMgnt.AddError("Main- unable to push local busy information to splash screen: " & theMsg & "|" & ex.Message)
        End Try
    End Sub

    Public Sub BuildSplashScreen()
        Try
            SplashViewStart = New SplashScreenDialog
            If SplashViewStart IsNot Nothing Then
                SplashViewStart.Show()
                ' Lets the form paint before Main continues its blocking startup work on the same
                ' thread.
                Application.DoEvents()
            End If
        Catch ex As Exception
            ErrorListMgnt.AddError("Main- allocating Splash Screen operation failed." & _
                                            "|" & ex.Message)
        End Try
    End Sub

    Public Sub CloseSplashScreen()
        Try
            If SplashViewStart IsNot Nothing Then
                ' Dispose is skipped for a dialog that is already disposed. The field is cleared
                ' in both cases so later SplashScreenBusy calls only log.
                If Not SplashViewStart.IsDisposed Then
                    SplashViewStart.Dispose()
                End If
            End If
            SplashViewStart = Nothing
        Catch ex As Exception
            ErrorListMgnt.AddError("Main- closing Splash Screen operation failed." & _
                                            "|" & ex.Message)
        End Try
    End Sub

#End Region


End Module
