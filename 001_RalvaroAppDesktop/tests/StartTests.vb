Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.Platform.Database

''' <summary>
''' The start checks (saved connection, update) and the main window's module list.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Each test starts from the settings Use sets.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub StartCheckContinuesOnTheSavedConnection()
        ' CloseWindows returns the type names of the windows that opened. With a working saved
        ' connection, none open.
        Dim Windows = TestDatabase.CloseWindows(Sub() Assert.True(New LoginStartupCheckHandler().Execute().CanContinue))

        Assert.Empty(Windows)
    End Sub

    <Fact>
    Public Sub StartCheckWithoutConnectionOrAccountOpensSignInAndStops()
        ' Use leaves DBOnlineEmail empty, so with a missing database there is neither a connection
        ' nor an account.
        TestDatabase.Settings.DBDatabase = "ralvaro_missing"
        Try
            Dim Windows = TestDatabase.CloseWindows(Sub() Assert.False(New LoginStartupCheckHandler().Execute().CanContinue))

            ' Only the sign-in window opens, and CloseWindows closes it. The check then reports it
            ' cannot continue.
            Assert.Equal({"SignInForm"}, Windows)
        Finally
            TestDatabase.Use()
        End Try
    End Sub

    ''' <summary>
    ''' Without a version file the program counts as 1.0: the seeded database 1.0 lets it start, a
    ''' newer one asks for the update and refuses the start however the question is answered.
    ''' </summary>
    <Fact>
    Public Sub UpdateCheckRefusesOnlyANewerDatabase()
        ' Runs before the 1.1 row exists, so the program and the database match.
        Assert.True(New UpdateStartupCheckHandler().Execute().CanContinue)

        Using DB As New RalvaroContext
            DB.Database.ExecuteSqlCommand("INSERT INTO version (Major, Minor) VALUES (@p0, @p1)", 1, 1)
            Try
                Dim Windows = TestDatabase.CloseWindows(Sub() Assert.False(New UpdateStartupCheckHandler().Execute().CanContinue))

                ' One window, the update question, opens and is closed unanswered. The start is
                ' still refused.
                Assert.Single(Windows)
            Finally
                DB.Database.ExecuteSqlCommand("DELETE FROM version WHERE Major = @p0 AND Minor = @p1", 1, 1)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MainWindowListsTheModulesTheSettingTurnsOn()
        Dim Modules As New List(Of String)
        Using DB As New RalvaroContext
            ' Turns off both modules in every setting row. Finally sets both back to 1.
            DB.Database.ExecuteSqlCommand("UPDATE setting SET BuyEnabled = 0, ServisEnabled = 0")
            Try
                ' Inspect collects the item keys of every ModuleListBox in each window, before
                ' CloseWindows closes it.
                TestDatabase.CloseWindows(Function() New MainFormController().ShowDialog(),
                                          Sub(Window) Modules.AddRange(Window.Controls.Find("ModuleListBox", True).Cast(Of ListBox).SelectMany(Function(x) x.Items.Cast(Of ViewModels.KeyValueViewModel(Of String, String))).Select(Function(x) x.Key)))
            Finally
                DB.Database.ExecuteSqlCommand("UPDATE setting SET BuyEnabled = 1, ServisEnabled = 1")
            End Try

            Assert.Contains("sell", Modules)
            Assert.Contains("product", Modules)
            Assert.DoesNotContain("buy", Modules)
            Assert.DoesNotContain("servis_customer", Modules)
            ' The invoice module is listed exactly when at least one invoice prefix exists.
            Assert.Equal(DB.InvoicePrefix.Any(), Modules.Contains("invoice"))
        End Using
    End Sub

    ''' <summary>
    ''' The main window opens where it was left (Mono centred a CenterScreen window after Load).
    ''' </summary>
    <Fact>
    Public Sub MainWindowOpensAtItsSavedLocation()
        ' The settings are shared by every run, so location and state are saved here and restored
        ' in Finally.
        Dim Saved = (TestDatabase.Settings.frmMainLocation, TestDatabase.Settings.frmMainState), Location As Drawing.Point
        TestDatabase.Settings.frmMainLocation = New Drawing.Point(37, 41)
        TestDatabase.Settings.frmMainState = FormWindowState.Normal
        Try
            ' Location is read from the main window before CloseWindows closes it.
            TestDatabase.CloseWindows(Function() New MainFormController().ShowDialog(), Sub(Window) If TypeOf Window Is Forms.MainForm Then Location = Window.Location)
        Finally
            TestDatabase.Settings.frmMainLocation = Saved.Item1
            TestDatabase.Settings.frmMainState = Saved.Item2
        End Try

        Assert.Equal(New Drawing.Point(37, 41), Location)
    End Sub

End Class
