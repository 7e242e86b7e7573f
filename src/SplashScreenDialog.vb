Imports LibraryGlobal

''' <summary>
''' Splash Screen view.
''' </summary>
Public NotInheritable Class SplashScreenDialog

#Region "Constructor"

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#End Region

#Region "Method"

    ''' <summary>
    ''' Matches the signature of SetText so that it can be re-invoked on the UI thread.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal text As String)

    Public Sub SetText(ByVal text As String)
        Try
            ' InvokeRequired required compares the thread ID of the
            ' calling thread to the thread ID of the creating thread.
            ' If these threads are different, it returns true.
            If Me.LabelStatus.InvokeRequired Then
                ' Calls SetText again through Invoke, which runs it on the owning thread; there
                ' InvokeRequired is False and the label is set directly.
                Dim d As New SetTextCallback(AddressOf SetText)
                Me.Invoke(d, New Object() {text})
            Else
                Me.LabelStatus.Text = text
                ' Refresh repaints immediately, since the caller keeps the UI thread busy and no
                ' message loop would otherwise paint the new text.
                Me.LabelStatus.Refresh()
            End If
        Catch ex As Exception
            MsgBox("Setting Splash Screen text value operation failed:" & ControlChars.CrLf & _
                                            "Source: " & ex.Source & ControlChars.CrLf & _
                                            "Message: " & ex.Message, MsgBoxStyle.Critical, "Error")

        End Try
    End Sub

#End Region

#Region "Event Management"

    Private Sub SplashScreenCAM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' French-culture systems get a French placeholder until the first SetText call
            ' replaces it.
            If Application.CurrentCulture.EnglishName.Contains("French") Then
                LabelStatus.Text = "Chargement..."
            Else
                LabelStatus.Text = "Loading..."
            End If
            If My.Application.Info.Title <> "" Then
                ApplicationTitle.Text = My.Application.Info.Title
            Else
                ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
            End If
            ' The designer text of Version serves as the format string and receives major, minor,
            ' build and revision, in that order.
            Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
            If LibraryGlobal.LicenceKeyManagement.BetaEdition > 0 Then
                Version.Text &= " " & LicenceKeyManagement.cBETA & LicenceKeyManagement.BetaEdition
            End If
            Copyright.Text = My.Application.Info.Copyright
            ' Main shows this dialog before it rewrites the licence labels, so these are the
            ' values already in the preferences at that moment.
            LabelBeta.Text = PreferencesMgnt.GetPreferences("Label1", Nothing, "Licence") & " " & PreferencesMgnt.GetPreferences("Label2", Nothing, "Licence")
        Catch ex As Exception
            MsgBox("Loading Splash Screen operation failed:" & ControlChars.CrLf & _
                                            "Source: " & ex.Source & ControlChars.CrLf & _
                                            "Message: " & ex.Message, MsgBoxStyle.Critical, "Error")

        End Try
    End Sub

    Private Sub Copyright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copyright.Click

    End Sub

#End Region

End Class
