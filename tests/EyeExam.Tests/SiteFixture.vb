''' <summary>
''' Starts the site through the README's start command (start.sh) on a free loopback port with a
''' fresh database and log, and stops it when the tests are done.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    Public ReadOnly Root As String
    Public ReadOnly WorkDir As String
    Public ReadOnly Port As Integer
    Public ReadOnly BaseUrl As String

    Public Sub New()
        Root = AppDomain.CurrentDomain.BaseDirectory
        ' The loop climbs from the test output directory to the folder holding start.sh. TrimEnd
        ' matters because for a path ending in "/", GetDirectoryName returns the same folder.
        Do Until File.Exists(Path.Combine(Root, "start.sh"))
            Root = Path.GetDirectoryName(Root.TrimEnd("/"c))
        Loop
        WorkDir = Path.Combine(Path.GetTempPath(), "eyeexam-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(WorkDir)
        ' Binding port 0 lets the system choose a free loopback port. The listener is stopped so
        ' the site can bind that port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        BaseUrl = "http://127.0.0.1:" & Port
        ' Starting without arguments must print the page's address on the chosen port, or the
        ' fixture fails.
        Dim output As String = RunStart("")
        Assert.Contains(BaseUrl & "/EMR/EyeExaminationOld.aspx", output)
        ' The page's examinations show their doctor by name from the doctor master.
        Execute("INSERT INTO DOCTOR_MASTER (DO_CODE, DOC_NAME) VALUES ('D1', 'Dr. Asha'), ('D2', 'Dr. Ravi')")
    End Sub

    Public ReadOnly Property DatabaseFile As String
        Get
            Return Path.Combine(WorkDir, "eyeexam.db")
        End Get
    End Property

    Public ReadOnly Property LogFile As String
        Get
            Return Path.Combine(WorkDir, "eyeexam.log")
        End Get
    End Property

    ''' <summary>
    ''' The variables point the site at this fixture's port, database, log and run folder, all
    ''' inside WorkDir. The same values are given again for "stop".
    ''' </summary>
    Private Function RunStart(arguments As String) As String
        Dim info As New ProcessStartInfo("bash", "start.sh " & arguments) With {
            .WorkingDirectory = Root, .UseShellExecute = False,
            .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("EYEEXAM_PORT") = Port.ToString()
        info.EnvironmentVariables("EYEEXAM_DB") = DatabaseFile
        info.EnvironmentVariables("EYEEXAM_LOG") = LogFile
        info.EnvironmentVariables("EYEEXAM_RUN") = Path.Combine(WorkDir, "run")
        Using process As Process = Process.Start(info)
            ' Standard error is read asynchronously while standard output is read to its end, so a
            ' full pipe on either side cannot stall the script.
            Dim errors = process.StandardError.ReadToEndAsync()
            Dim output As String = process.StandardOutput.ReadToEnd()
            process.WaitForExit()
            Assert.True(process.ExitCode = 0, "start.sh " & arguments & " failed: " & output & errors.Result)
            Return output
        End Using
    End Function

    ''' <summary>Runs SQL against the site's database and returns the first value.</summary>
    Public Function Execute(sql As String) As Object
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DatabaseFile)
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, connection)
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The site is stopped before WorkDir, with its database and log, is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RunStart("stop")
        Directory.Delete(WorkDir, True)
    End Sub

End Class

''' <summary>
''' Every class marked Collection("site") shares one SiteFixture. It is created before the first of
''' them runs and disposed after the last.
''' </summary>
<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of SiteFixture)
End Class
