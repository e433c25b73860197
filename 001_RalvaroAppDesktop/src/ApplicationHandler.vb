Imports WinFormToolkit
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Forms

''' <summary>
''' Obsluha spuštění aplikace.
''' </summary>
Friend Class ApplicationHandler

    Implements IHandler

    ''' <summary>
    ''' Splash form.
    ''' </summary>
    Private ReadOnly SplashForm As SplashForm

    ''' <summary>
    ''' Inicializuje nový objekt <see cref="ApplicationHandler"/>.
    ''' </summary>
    Public Sub New()

        ' The splash form is created with the handler so that Dispose can release it however
        ' Execute ends.
        Me.SplashForm = New SplashForm()

    End Sub

    ''' <summary>
    ''' Spustí aplikaci.
    ''' </summary>
    Public Sub Execute() Implements IHandler.Execute

        '
        ' Načte splash screen.
        '

        Me.SplashForm.Show()

        '
        ' Při první instalaci je nutné načíst předchozí uložené nastavení ze starší verze.
        '

        If My.Settings.UpgradeSettings Then

            ' Upgrade copies the previous version's saved values, so the flags are set after
            ' it. Set before it, they would be overwritten by the old values. Saving the
            ' cleared flag keeps this block from running on later starts.
            My.Settings.Upgrade()
            My.Settings.UpgradeSettings = False
            My.Settings.ShowChangeLog = True
            My.Settings.Save()

        End If

        '
        ' Kontrola přihlášení uživatele.
        '

        Using LoginStartupCheckHandler As New LoginStartupCheckHandler()

            ' Login is checked before updates. A negative result ends startup without opening
            ' the main window, and the splash form stays until Dispose.
            If Not LoginStartupCheckHandler.Execute().CanContinue Then

                Return

            End If

        End Using

        '
        ' Kontrola aktualizace.
        '

        Using UpdateStartupCheckHandler As New UpdateStartupCheckHandler()

            If Not UpdateStartupCheckHandler.Execute().CanContinue Then

                Return

            End If

        End Using

        '
        ' Otevře hlavní okno.
        '

        Using MainFormController As New MainFormController()

            ' The handler is attached before ShowDialog so the Loaded event that hides the
            ' splash form is not missed. ShowDialog blocks until the main window closes.
            AddHandler MainFormController.Loaded, AddressOf MainFormController_Loaded

            '
            ' Spustí aplikaci.
            '

            MainFormController.ShowDialog()

        End Using

    End Sub

    ''' <summary>
    ''' Zavolá se po načtení hlavního okna.
    ''' </summary>
    ''' <param name="Sender">Instance <see cref="MainFormController"/>, který vyvolal událost.</param>
    Private Sub MainFormController_Loaded(Sender As MainFormController)

        '
        ' Načetl se hlavní formulář, jsou načtena
        ' všechna metadata a data, na která se
        ' lze nyní spolehnout, splash screen tak
        ' můžeme skrýt.
        '

        Me.SplashForm.Hide()

    End Sub

    Public Sub Dispose() Implements IHandler.Dispose

        Me.SplashForm.Dispose()

    End Sub

End Class
