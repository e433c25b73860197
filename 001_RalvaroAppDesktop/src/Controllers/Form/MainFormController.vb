' Shows the main window as a modal dialog. A view model built from the database decides which
' sections are enabled. The window geometry is restored on Load and saved on close through a
' FormStateManager backed by the frmMain* settings. On the first load after ShowChangeLog has been
' set, the change log is shown once, and then the Loaded event tells the caller the window is up.
Imports System.IO
Imports System.Windows.Forms
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database
Imports WinFormToolkit

Namespace Controllers.Form

    Friend Class MainFormController
        Implements IFormController(Of DialogResult), IDisposable

        Public Event Loaded(Sender As MainFormController)

        Private ReadOnly FormStateManager As FormStateManager

        Public Sub New()
            ' Location, size and state are each supplied as a getter and setter pair over
            ' My.Settings, so FormStateManager never touches the settings directly.
            FormStateManager = New FormStateManager(Function() My.Settings.frmMainLocation, Sub(Value) My.Settings.frmMainLocation = Value, Function() My.Settings.frmMainSize, Sub(Value) My.Settings.frmMainSize = Value, Function() My.Settings.frmMainState, Sub(Value) My.Settings.frmMainState = Value)
        End Sub

        Public Function ShowDialog() As DialogResult Implements IFormController(Of DialogResult).ShowDialog
            Using Form As MainForm = New MainForm
                AddHandler Form.Load, New EventHandler(AddressOf Form_Loaded)
                AddHandler Form.FormClosed, New FormClosedEventHandler(AddressOf Form_Closed)
                ' The view model is built before the dialog opens. The form is disposed when
                ' ShowDialog returns, and its DialogResult is passed back to the caller.
                Return Form.ShowDialog(GetViewModel)
            End Using
        End Function

        Private Function GetViewModel() As MainViewModel
            ' The context is disposed before the window appears, because the view model holds only
            ' booleans.
            Using DB As RalvaroContext = New RalvaroContext
                ' First throws InvalidOperationException when the Setting table is empty. At least
                ' one row is therefore required.
                Dim Setting As Setting = DB.Setting.First
                Return New MainViewModel With {
                    .AssemblyViewEnabled = Setting.AssemblyEnabled,
                    .BuyViewEnabled = Setting.BuyEnabled,
                    .CustomerViewEnabled = Setting.CustomerEnabled,
                    .InvoiceViewEnabled = DB.InvoicePrefix.Any,
                    .ParcelViewEnabled = Setting.ParcelEnabled,
                    .PaymentViewEnabled = Setting.PaymentEnabled,
                    .ProductViewEnabled = Setting.ProductEnabled,
                    .SellViewEnabled = Setting.SellEnabled,
                    .ServisViewEnabled = Setting.ServisEnabled,
                    .IntegrationAukroViewEnabled = DB.IntegrationAukroAccount.Any
                }
            End Using
        End Function

        Private Sub Form_Closed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            FormStateManager.SaveFormState(DirectCast(sender, MainForm))
        End Sub

        Private Sub Form_Loaded(ByVal sender As Object, ByVal e As EventArgs)
            Dim Form = DirectCast(sender, MainForm)
            FormStateManager.LoadFormState(sender)
            ' "changelog.txt" is a relative path, so it resolves against the current working
            ' directory. The log is skipped when the file is missing.
            If My.Settings.ShowChangeLog AndAlso File.Exists("changelog.txt") Then
                ChangeLog.Show(File.ReadAllText("changelog.txt"))
                ' The flag is cleared and saved at once, so later runs skip the log until the
                ' setting is turned on again.
                My.Settings.ShowChangeLog = False
                My.Settings.Save()
            End If
            ' Raised last, after the geometry is restored and any change log has been shown.
            RaiseEvent Loaded(Me)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose

        End Sub

    End Class

End Namespace
