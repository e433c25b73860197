Imports System.Diagnostics
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.Platform.Database
Imports Updater = Ralvaro.Version.Desktop.Common

''' <summary>
''' The service and management stand-ins (stubs/StandIns, built beside the tests) on a free port of
''' their own, with an empty data folder; the program's ServiceUrl and ManagementUrl point at them.
''' </summary>
Public Class StandInFixture
    Implements IDisposable

    ''' <summary>The tests' database, which the stand-ins hand out as every account's.</summary>
    Public Shared ReadOnly Database As String = If(Environment.GetEnvironmentVariable("RALVARO_DB_NAME"), "ralvaro_platform")
    ''' <summary>
    ''' Unique folder for each fixture instance, given to the StandIns process as its DataFolder and
    ''' removed in Dispose. The tests also put each updater folder and the release zip under it, so
    ''' those go with it.
    ''' </summary>
    Public ReadOnly Data As String = Path.Combine(Path.GetTempPath(), "ralvaro-signin-tests-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' StandIns process started by the constructor and killed in Dispose.
    ''' </summary>
    Private ReadOnly Host As Diagnostics.Process

    ''' <summary>
    ''' Picks a free port, starts the StandIns process on it and points both settings URLs at it. It
    ''' then waits until the port accepts connections and registers the account that the log-in
    ''' tests and the start check use.
    ''' </summary>
    Public Sub New()
        ' Port 0 lets the system choose a free loopback port. The listener is stopped at once so
        ' the StandIns process can bind that same port.
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        ' Resolved from the test output folder four levels up, so it depends on the tests running
        ' from their bin output.
        Dim Exe = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/StandIns/bin/Debug/StandIns.exe"))
        ' DataFolder is quoted because the temp path may hold spaces. Output is redirected and
        ' read asynchronously, so the child never stalls on a full output pipe.
        Host = Diagnostics.Process.Start(New ProcessStartInfo(Exe, $"Port={Port} ""DataFolder={Data}"" DbDatabase={Database}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Host.BeginOutputReadLine()
        ' Both URLs use the same port because one process serves the service and the management
        ' calls.
        TestDatabase.Settings("ServiceUrl") = $"http://127.0.0.1:{Port}/"
        TestDatabase.Settings("ManagementUrl") = $"http://127.0.0.1:{Port}/"
        ' Polls up to 100 times at 200 ms, about 20 seconds. If the port never opens, the loop
        ' ends quietly and the registration below is the call that fails.
        For Attempt = 1 To 100
            Try
                Using New TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch e As SocketException
                Threading.Thread.Sleep(200)
            End Try
        Next
        Using Client As New Ralvaro.Service.Api.Client.ServiceClient(TestDatabase.Settings.ServiceUrl)
            ' Wait blocks until the account exists, before any test runs. The sign-in test uses
            ' another e-mail, so its first attempt is not taken.
            Client.RegisterAccount(New Ralvaro.Service.Api.Model.AccountRegisterRequest("Jan Novák", "jan@firma.example", "heslo", "")).Wait()
        End Using
    End Sub

    ''' <summary>
    ''' The process is ended before its data folder is deleted with everything under it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Kill()
        Directory.Delete(Data, True)
    End Sub

End Class

''' <summary>
''' The account path, sign-in, log-in and update against the stand-ins.
''' </summary>
Public Class SignInTests
    Implements IClassFixture(Of StandInFixture), IDisposable

    Private ReadOnly StandIns As StandInFixture
    ''' <summary>
    ''' Captions of the message boxes Drive met, in order. Each test gets its own instance, so the
    ''' list starts empty per test and collects over every Drive call in it.
    ''' </summary>
    Private ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' Use resets the shared settings. Each test gets a fresh updater folder under the fixture's
    ''' Data.
    ''' </summary>
    Public Sub New(StandIns As StandInFixture)
        Me.StandIns = StandIns
        TestDatabase.Use()
        ' The updater never gets the test runner's folder.
        Updater.Folder = Directory.CreateDirectory(Path.Combine(StandIns.Data, Guid.NewGuid().ToString("N"))).FullName
    End Sub

    ''' <summary>
    ''' Restores the settings a test changed, such as DBDatabase and the online e-mail.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' Runs Show while a timer hands each new window to Handle once; a message box is noted by its
    ''' caption and answered with Answer (closed without one), then the dialog it came over is closed.
    ''' Windows open before (one a failed test left open) are not Show's.
    ''' </summary>
    Private Function Drive(Of T)(Show As Func(Of T), Optional Handle As Action(Of Form) = Nothing, Optional Answer As String = Nothing) As T
        ' Seen starts with the windows already open. HashSet.Add returns False for a known window,
        ' so the filter below both skips and records, and each window is handled once.
        Dim Seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        ' A WinForms timer ticks on this thread, inside the modal loop that Show runs, so the
        ' handler can reach windows while Show is still blocked.
        Using Timer As New Timer With {.Interval = 200}
            AddHandler Timer.Tick, Sub()
                                       ' ToList takes a snapshot, because the handler closes
                                       ' windows and so changes OpenForms while it loops.
                                       For Each Window In Application.OpenForms.Cast(Of Form)().Where(AddressOf Seen.Add).ToList()
                                           If Window.GetType().Name <> "MessageBoxForm" Then
                                               Handle?.Invoke(Window)
                                           ElseIf Answer Is Nothing Then
                                               ' The sign-in or login form behind the box is also
                                               ' closed, so its ShowDialog returns instead of
                                               ' waiting. That is how a refused attempt comes back
                                               ' as Cancel.
                                               Messages.Add(Window.Text)
                                               Window.Close()
                                               Seen.Where(Function(x) TypeOf x Is Forms.SignInForm OrElse TypeOf x Is Forms.LoginForm).ToList().ForEach(Sub(x) x.Close())
                                           Else
                                               Messages.Add(Window.Text)
                                               ' Single throws unless exactly one button has that
                                               ' text. Clearing Answer means only the first box is
                                               ' answered. Later boxes take the branch above:
                                               ' recorded, then closed.
                                               Window.Controls.OfType(Of Button)().Single(Function(x) x.Text = Answer).PerformClick()
                                               Answer = Nothing
                                           End If
                                       Next
                                   End Sub
            ' Started before Show and disposed after it returns, so it ticks only while Show runs.
            Timer.Start()
            Return Show()
        End Using
    End Function

    ''' <summary>
    ''' Searches nested controls by name and does nothing where the window has no such control.
    ''' DirectCast throws if the found control is not a Button.
    ''' </summary>
    Private Shared Sub Press(Window As Form, Name As String)
        Dim Found = Window.Controls.Find(Name, True)
        ' Clicked after the timer's tick, which a dialog opened from the click would hold up.
        If Found.Any() Then Window.BeginInvoke(New Action(AddressOf DirectCast(Found(0), Button).PerformClick))
    End Sub

    ''' <summary>
    ''' A missing database is set first, so success shows as DBDatabase being replaced with the
    ''' fixture's Database. Every new window gets its SignInButton pressed.
    ''' </summary>
    Private Function SignIn(Email As String) As SingInFormControllerResult
        TestDatabase.Settings.DBDatabase = "ralvaro_missing"
        TestDatabase.Settings.DBOnlineEmail = Email
        TestDatabase.Settings.DBOnlinePassword = "tajne"
        Using Controller As New SignInFormController()
            Return Drive(AddressOf Controller.ShowDialog, Sub(x) Press(x, "SignInButton"))
        End Using
    End Function

    ''' <summary>
    ''' Signs in with the e-mail the fixture registered and the given password. Only the registered
    ''' password matches.
    ''' </summary>
    Private Function LogIn(Password As String) As LogInFormControllerResult
        TestDatabase.Settings.DBDatabase = "ralvaro_missing"
        TestDatabase.Settings.DBOnlineEmail = "jan@firma.example"
        TestDatabase.Settings.DBOnlinePassword = Password
        Using Controller As New LoginFormController()
            Return Drive(AddressOf Controller.ShowDialog, Sub(x) Press(x, "LoginButton"))
        End Using
    End Function

    <Fact>
    Public Sub SignInSavesTheRegisteredConnectionAndReportsATakenName()
        ' A first sign-in with an unregistered e-mail saves the connection the StandIns process
        ' hands out, and no message box appears.
        Assert.Equal(SingInFormControllerResult.Success, SignIn("eva@firma.example"))
        Assert.Equal(StandInFixture.Database, TestDatabase.Settings.DBDatabase)
        Assert.Empty(Messages)

        ' The same e-mail again brings a message box. Drive closes it and the form, so the result
        ' is Cancel and the missing database stays set.
        Assert.Equal(SingInFormControllerResult.Cancel, SignIn("eva@firma.example"))
        Assert.Equal({"Chyba"}, Messages)
        Assert.Equal("ralvaro_missing", TestDatabase.Settings.DBDatabase)
    End Sub

    <Fact>
    Public Sub LogInRefusesAWrongPasswordAndSavesTheAccountsConnection()
        ' A wrong password gives one message box and Cancel, and leaves DBDatabase as LogIn set
        ' it.
        Assert.Equal(LogInFormControllerResult.Cancel, LogIn("spatne"))
        Assert.Equal({"Chyba"}, Messages)
        Assert.Equal("ralvaro_missing", TestDatabase.Settings.DBDatabase)

        Assert.Equal(LogInFormControllerResult.Success, LogIn("heslo"))
        Assert.Equal(StandInFixture.Database, TestDatabase.Settings.DBDatabase)
    End Sub

    <Fact>
    Public Sub StartCheckTakesTheConnectionFromTheAccountWhenTheSavedOneFails()
        ' The saved connection points at a missing database, while the credentials are the
        ' registered ones.
        TestDatabase.Settings.DBDatabase = "ralvaro_missing"
        TestDatabase.Settings.DBOnlineEmail = "jan@firma.example"
        TestDatabase.Settings.DBOnlinePassword = "heslo"

        ' The check passes without any message box, and DBDatabase ends as the account's database.
        Assert.True(Drive(Function() New LoginStartupCheckHandler().Execute().CanContinue))
        Assert.Empty(Messages)
        Assert.Equal(StandInFixture.Database, TestDatabase.Settings.DBDatabase)
    End Sub

    ''' <summary>
    ''' Answered yes, a newer database without a newer release says so, and the start is refused.
    ''' </summary>
    <Fact>
    Public Sub UpdateAnsweredYesWithoutAReleaseRefusesTheStart()
        Using DB As New RalvaroContext
            ' A 1.1 row makes the database newer than the program. Finally removes it so later
            ' tests see the seeded version.
            DB.Database.ExecuteSqlCommand("INSERT INTO version (Major, Minor) VALUES (@p0, @p1)", 1, 1)
            Try
                ' The first box is answered Yes and the second is recorded and closed. Messages
                ' therefore holds both captions in order.
                Assert.False(Drive(Function() New UpdateStartupCheckHandler().Execute().CanContinue, Answer:="Yes"))
                Assert.Equal({"Nutná aktualizace", "Aktualizace"}, Messages)
            Finally
                DB.Database.ExecuteSqlCommand("DELETE FROM version WHERE Major = @p0 AND Minor = @p1", 1, 1)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The release after the program's version is downloaded and handed to 007 with the program's
    ''' folder, which it replaces with the release, keeping the updater's "installer" folder.
    ''' </summary>
    <Fact>
    Public Sub StartUpdaterHandsTheNextReleaseTo007()
        ' Placed under the folder the StandIns process was given as DataFolder.
        Dim Release = Path.Combine(StandIns.Data, "releases", "app", "1.1.zip")
        Directory.CreateDirectory(Path.GetDirectoryName(Release))
        ' The writer is disposed before the archive, so the entry is written into the zip before
        ' the archive closes. The zip holds a single "version" entry with "1.1".
        Using Zip = ZipFile.Open(Release, ZipArchiveMode.Create), Writer As New StreamWriter(Zip.CreateEntry("version").Open())
            Writer.Write("1.1")
        End Using
        Try
            ' Sets up the updater folder like an installed program: the update executable under
            ' "installer" and a version file of 1.0.
            Directory.CreateDirectory(Path.Combine(Updater.Folder, "installer"))
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "installer", "RalvaroAppUpdate.exe"), Path.Combine(Updater.Folder, "installer", "RalvaroAppUpdate.exe"))
            File.WriteAllText(Path.Combine(Updater.Folder, "version"), "1.0")

            ' Run inside Drive, so any message box is recorded and closed rather than blocking the
            ' test.
            Drive(Function()
                      Updater.StartUpdater(False)
                      Return True
                  End Function)

            ' The version file changes after StartUpdater has returned, so the test polls up to
            ' 150 times at 200 ms, about 30 seconds. Exists guards the read while the folder is
            ' being replaced.
            For Attempt = 1 To 150
                If File.Exists(Path.Combine(Updater.Folder, "version")) AndAlso File.ReadAllText(Path.Combine(Updater.Folder, "version")) = "1.1" Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Assert.Empty(Messages)
            Assert.Equal("1.1", File.ReadAllText(Path.Combine(Updater.Folder, "version")))
            ' The installer folder must survive the replacement of the program's folder.
            Assert.True(File.Exists(Path.Combine(Updater.Folder, "installer", "RalvaroAppUpdate.exe")))
        Finally
            ' Only the release is deleted here. The updater folder goes with the fixture's Data.
            File.Delete(Release)
        End Try
    End Sub

End Class
