''' <summary>
''' The splash screen, in the test process.
''' </summary>
Public Class SplashScreenTests

    <Fact>
    Public Sub SplashShowsTheStoredLicenceLabelsAndTheStepText()
        Dim theFolder As String = Path.Combine(Path.GetTempPath(), "ContactManager" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(theFolder)
        File.WriteAllText(Path.Combine(theFolder, "Preferences.xml"), "<Preferences><Licence><Label1>Customer</Label1><Label2>Shareware</Label2></Licence></Preferences>")
        LibraryGlobal.PreferencesMgnt.ChangePrefsDirectory(theFolder, False)
        Using theSplash As New SplashScreenDialog()
            theSplash.Show()
            Assert.Equal("Customer Shareware", theSplash.Controls.Find("LabelBeta", True)(0).Text)
            theSplash.SetText("Backup...")
            Assert.Equal("Backup...", theSplash.Controls.Find("LabelStatus", True)(0).Text)
        End Using
        Directory.Delete(theFolder, True)
    End Sub

End Class
