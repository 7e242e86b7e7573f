''' <summary>
''' The splash screen, in the test process.
''' </summary>
Public Class SplashScreenTests

    <Fact>
    Public Sub SplashShowsTheStoredLicenceLabelsAndTheStepText()
        Using theRun As New ProgramRun("<Licence><Label1>Customer</Label1><Label2>Shareware</Label2></Licence>")
            LibraryGlobal.PreferencesMgnt.ChangePrefsDirectory(theRun.Folder, False)
            Using theSplash As New SplashScreenDialog()
                theSplash.Show()
                Assert.Equal("Customer Shareware", theSplash.Controls.Find("LabelBeta", True)(0).Text)
                theSplash.SetText("Backup...")
                Assert.Equal("Backup...", theSplash.Controls.Find("LabelStatus", True)(0).Text)
            End Using
        End Using
    End Sub

End Class
