''' <summary>
''' The built program as a user runs it: a fresh copy of the build output in a temporary folder,
''' started with mono on the test command's display, and ended by its process id.
''' </summary>
Public Class ProgramRun
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "ContactManager" & Guid.NewGuid().ToString("N"))

    Private ReadOnly processes As New List(Of Process)

    ''' <summary>
    ''' Copies the program; thePreferences, when given, is the inside of the Preferences.xml root.
    ''' </summary>
    Public Sub New(Optional ByVal thePreferences As String = Nothing)
        Directory.CreateDirectory(Folder)
        For Each theFile As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(theFile, Path.Combine(Folder, Path.GetFileName(theFile)))
        Next
        If thePreferences IsNot Nothing Then File.WriteAllText(Path.Combine(Folder, "Preferences.xml"), "<Preferences>" & thePreferences & "</Preferences>")
    End Sub

    Public Function Start() As Process
        Dim theInfo As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "ContactManager.exe") & """") With {.UseShellExecute = False}
        theInfo.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim theProcess As Process = Process.Start(theInfo)
        processes.Add(theProcess)
        Return theProcess
    End Function

    Public Function ReadLog() As String
        Dim theLog As String = Path.Combine(Folder, "Log", "EventLog.txt")
        Return If(File.Exists(theLog), File.ReadAllText(theLog), "")
    End Function

    ''' <summary>
    ''' Starts the program and gives its log once it holds the text, by default the main
    ''' window's line.
    ''' </summary>
    Public Function StartAndWait(Optional ByVal theText As String = "Main window opened") As String
        Start()
        Dim theWatch As Stopwatch = Stopwatch.StartNew()
        While Not ReadLog().Contains(theText) AndAlso theWatch.Elapsed.TotalSeconds < 60
            Threading.Thread.Sleep(200)
        End While
        Assert.Contains(theText, ReadLog())
        Return ReadLog()
    End Function

    Public Function ReadPreference(ByVal theSection As String, ByVal theKey As String) As String
        Return XElement.Load(Path.Combine(Folder, "Preferences.xml")).Element(theSection)?.Element(theKey)?.Value
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each theProcess As Process In processes
            If Not theProcess.HasExited Then theProcess.Kill()
            theProcess.WaitForExit()
        Next
        Directory.Delete(Folder, True)
    End Sub

End Class
