''' <summary>
''' The splash screen, in the test process.
''' </summary>
Public Class SplashScreenTests

    <Fact>
    Public Sub SplashShowsTheStoredLicenceLabelsAndTheStepText()
        ' The copy's Preferences.xml stores both licence labels, and the next line points the test
        ' process's own preferences at that folder so the splash can read them.
        Using theRun As New ProgramRun("<Licence><Label1>Customer</Label1><Label2>Shareware</Label2></Licence>")
            LibraryGlobal.PreferencesMgnt.ChangePrefsDirectory(theRun.Folder, False)
            Using theSplash As New SplashScreenDialog()
                theSplash.Show()
                ' The expected text is Label1 and Label2 joined by one space.
                Assert.Equal("Customer Shareware", theSplash.Controls.Find("LabelBeta", True)(0).Text)
                Dim theStatus As Control = theSplash.Controls.Find("LabelStatus", True)(0)
                theSplash.SetText("Backup...")
                Assert.Equal("Backup...", theStatus.Text)
                ' From a loading thread, the label is changed and repainted on the splash's own thread alone.
                Dim theThreads As New List(Of Threading.Thread)
                ' Every Invalidated event records the thread that raised it, so the test can see
                ' which thread repainted the status label.
                AddHandler theStatus.Invalidated, Sub() theThreads.Add(Threading.Thread.CurrentThread)
                Dim theLoader As New Threading.Thread(Sub() theSplash.SetText("Log...")) With {.IsBackground = True}
                theLoader.Start()
                ' Pumping messages on the test thread lets work sent to the splash's thread run
                ' while the loader is alive.
                While theLoader.IsAlive
                    Application.DoEvents()
                End While
                Assert.Equal("Log...", theStatus.Text)
                Assert.NotEmpty(theThreads)
                ' The loader thread must never appear among the threads that repainted.
                Assert.DoesNotContain(theLoader, theThreads)
            End Using
        End Using
    End Sub

End Class
