''' <summary>
''' Starts the site as start.sh does, from a copy of src/ with its own database and port, for the
''' tests of one class, and stops it when they are done.
''' </summary>
Public Class SiteFixture
    Implements IDisposable

    Public ReadOnly Site As String = Path.Combine(Path.GetTempPath(), "mobilesettings-tests-" & Guid.NewGuid().ToString("N"))
    Private Const Port As String = "8190"
    Public ReadOnly BaseUrl As String = "http://127.0.0.1:" & Port & "/"
    Private ReadOnly server As Process

    Public Sub New()
        Dim root As String = AppContext.BaseDirectory
        While Not File.Exists(Path.Combine(root, "start.sh"))
            root = Path.GetDirectoryName(root)
        End While
        Dim source As String = Path.Combine(root, "src")
        For Each sourceFile As String In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
            Dim name As String = Path.GetRelativePath(source, sourceFile)
            If name.StartsWith("bin") OrElse name.StartsWith("obj") OrElse name.StartsWith("App_Data") AndAlso Not name.EndsWith("schema.sql") Then Continue For
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Site, name)))
            File.Copy(sourceFile, Path.Combine(Site, name))
        Next

        Dim start As New ProcessStartInfo("bash", {Path.Combine(root, "start.sh")})
        start.Environment("PORT") = Port
        start.Environment("SITE") = Site
        server = Process.Start(start)

        ' Ready when the page answers (a redirect to the sign-in) rather than nginx's 502.
        Using client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
            For attempt As Integer = 1 To 240
                Try
                    If client.GetAsync(BaseUrl & "mobilesettings.aspx").Result.StatusCode = HttpStatusCode.Found Then Return
                Catch ex As AggregateException
                End Try
                Threading.Thread.Sleep(500)
            Next
        End Using
        server.Kill(True)
        Throw New TimeoutException("The site did not start at " & BaseUrl)
    End Sub

    ''' <summary>Runs one statement on the site's database with sqlite3 and returns what it prints.</summary>
    Public Function Sql(ByVal statement As String) As String
        Dim sqlite As New ProcessStartInfo("sqlite3", {Path.Combine(Site, "App_Data", "portal.db"), statement}) With {.RedirectStandardOutput = True}
        Using run As Process = Process.Start(sqlite)
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    Public ReadOnly Property ErrorLogLines As Integer
        Get
            Dim log As String = Path.Combine(Site, "App_Data", "ErrorLog.txt")
            Return If(File.Exists(log), File.ReadAllLines(log).Length, 0)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill(True)
        server.WaitForExit()
        Directory.Delete(Site, True)
    End Sub

End Class
