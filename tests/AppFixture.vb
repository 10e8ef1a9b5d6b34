''' <summary>
''' Starts the real host with start.sh on free ports, over a temporary web root whose App_Data
''' (database and error log) is its own, loads the test rows with sqlite3, and points this
''' process's data directory at the same database. Stops the host at the end.
''' </summary>
Public Class AppFixture
    Implements IDisposable

    ''' <summary>
    ''' Loopback address plus the host's port; PageClient puts it before every path it sends.
    ''' </summary>
    Public ReadOnly BaseUrl As String
    Public ReadOnly DataDirectory As String
    ''' <summary>
    ''' A new Guid gives each fixture its own web root, and with it its own database and
    ''' ErrorLog.txt; Dispose deletes the whole folder.
    ''' </summary>
    Private ReadOnly webRoot As String = Path.Combine(Path.GetTempPath(), "procreq-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly host As Process

    ''' <summary>
    ''' Patient 1234 has OP visits on the day before the tests' range, inside it and on its last day
    ''' at 10:30, plus one IP visit. Patient 5678 has no mobile, for the page's empty-mobile case.
    ''' Request 3 is dated after the range although its visit lies inside it.
    ''' </summary>
    Private Const Rows As String = "
INSERT INTO Patient VALUES ('0000001234', 'ASHA MENON', 'F', 2, 0, 5, '9847012345'), ('0000005678', 'RAVI KUMAR', 'M', 40, 3, 0, NULL);
INSERT INTO Doctor VALUES ('D01', 'JOHN MATHEW'), ('D02', 'SUSAN GEORGE');
INSERT INTO Insurance VALUES (1, 'STAR HEALTH', 'MEDI ASSIST', 'FAMILY FLOATER');
INSERT INTO Visit VALUES ('OP099', '0000001234', 'OP', '2026-11-30', 'D01', 'Visited', 1),
    ('OP100', '0000001234', 'OP', '2026-12-01', 'D01', 'Visited', 1),
    ('OP101', '0000001234', 'OP', '2026-12-10', 'D02', 'Waiting', 1),
    ('OP102', '0000001234', 'OP', '2026-12-14 10:30', 'D01', 'Waiting', NULL),
    ('IP200', '0000001234', 'IP', '2026-12-05', 'D02', 'Admitted', 1),
    ('OP300', '0000005678', 'OP', '2026-12-10', 'D01', 'Waiting', NULL);
INSERT INTO ProcedureRequest VALUES (1, 'OP101', '2026-12-12', 'Requested'), (2, 'IP200', '2026-12-06', 'Approved'), (3, 'OP100', '2026-12-15', 'Requested');"

    Public Sub New()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs one folder at a time from the test binaries until it reaches the folder that
        ' holds start.sh, and so also src.
        Do Until File.Exists(Path.Combine(root, "start.sh"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        DataDirectory = Path.Combine(webRoot, "App_Data")
        Directory.CreateDirectory(DataDirectory)
        File.Copy(Path.Combine(root, "src", "App_Data", "Schema.sql"), Path.Combine(DataDirectory, "Schema.sql"))
        ' web.config and bin are linked, not copied, so the host runs src's built code while
        ' App_Data stays private to this fixture.
        For Each item In {"web.config", "bin"}
            Run("ln", "-s " & Path.Combine(root, "src", item) & " " & Path.Combine(webRoot, item), "")
        Next
        Dim port As Integer = FreePort()
        BaseUrl = "http://127.0.0.1:" & port
        Dim start As New ProcessStartInfo("bash", Path.Combine(root, "start.sh")) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        ' MSBUILD variables inherited from the test run are removed, so they do not reach start.sh
        ' or anything it starts.
        For Each name In start.EnvironmentVariables.Keys.Cast(Of String)().Where(Function(n) n.StartsWith("MSBUILD", StringComparison.OrdinalIgnoreCase)).ToList()
            start.EnvironmentVariables.Remove(name)
        Next
        ' start.sh gets both ports and the web root only through these environment variables.
        start.EnvironmentVariables("PORT") = port.ToString()
        start.EnvironmentVariables("FASTCGI_PORT") = FreePort().ToString()
        start.EnvironmentVariables("WEB_ROOT") = webRoot
        host = Process.Start(start)
        ' Reading both streams asynchronously, with no handler attached, drains the host's output
        ' so its pipes cannot fill and stall it.
        host.BeginOutputReadLine()
        host.BeginErrorReadLine()
        Dim deadline As DateTime = DateTime.Now.AddMinutes(3)
        ' Polls the sign-in URL every half second, and any HTTP answer, even an error status,
        ' counts as up. Connection failures are swallowed only while the three-minute deadline is
        ' ahead and the host still runs; otherwise the WebException leaves the constructor and the
        ' fixture fails.
        Do
            Threading.Thread.Sleep(500)
            Try
                WebRequest.Create(BaseUrl & "/Login.aspx").GetResponse().Close()
                Exit Do
            Catch ex As WebException When ex.Response IsNot Nothing
                Exit Do
            Catch ex As WebException When DateTime.Now < deadline AndAlso Not host.HasExited
            End Try
        Loop
        ' The inserts come after the host answers, because they need the schema's tables to exist
        ' in Insurance.db.
        Run("sqlite3", Path.Combine(DataDirectory, "Insurance.db"), Rows)
        ' GenFunction.AddToLogFile reads this value, so in-process logging lands in this fixture's
        ' App_Data.
        AppDomain.CurrentDomain.SetData("DataDirectory", DataDirectory)
    End Sub

    Private Shared Function FreePort() As Integer
        ' Port 0 makes the OS pick an unused port, and stopping the listener frees it for the
        ' host.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    Private Shared Sub Run(ByVal program As String, ByVal arguments As String, ByVal input As String)
        ' Standard input is written and closed even when empty, so a program that reads it, such
        ' as sqlite3, sees end of input and exits.
        Dim started = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardInput = True})
        started.StandardInput.Write(input)
        started.StandardInput.Close()
        started.WaitForExit()
        If started.ExitCode <> 0 Then Throw New InvalidOperationException(program & " failed")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' SIGTERM asks start.sh to stop, and Dispose waits up to 20 seconds for it before deleting
        ' the web root.
        Process.Start("kill", "-TERM " & host.Id).WaitForExit()
        host.WaitForExit(20000)
        Run("rm", "-rf " & webRoot, "")
    End Sub

End Class

''' <summary>
''' Every class marked Collection("App") shares one AppFixture, and so one host, and xUnit runs
''' those classes one after another.
''' </summary>
<CollectionDefinition("App")>
Public Class AppCollection
    Implements ICollectionFixture(Of AppFixture)
End Class
