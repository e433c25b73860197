' Runs an edit dialog against a shared database context, in two variants. One builds its view
' model with no input. The other builds it from a model passed to ShowDialog, and also restores
' and saves the window's location, size and state. Both call StoreChanges before creating the form
' and then show it modally. On OK they pass the edited view model to SaveViewModel and then call
' CancelChanges; on any other result they call RevertChanges.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database
Imports WinFormToolkit

Namespace Controllers
Friend MustInherit Class FormController(Of TViewModel)
    Implements IFormController(Of DialogResult), IDisposable

    Protected ReadOnly DB As Context

    Public Sub New(DB As Context)
        Me.DB = DB
    End Sub

    Protected MustOverride Function CreateForm() As Forms.IForm(Of TViewModel)

    Protected MustOverride Function GetViewModel() As TViewModel

    ''' <summary>
    ''' Returns only OK or Cancel: every other dialog result, such as Abort or None, is reported as
    ''' Cancel.
    ''' </summary>
    Public Overridable Function ShowDialog() As DialogResult Implements IFormController(Of DialogResult).ShowDialog
        DB.StoreChanges()

        Dim Form = CreateForm()
        ' Disposed once closed; nothing reads the form after its view model is saved.
        Using DirectCast(Form, System.Windows.Forms.Form)

        Form.ViewModel = GetViewModel()

        If DirectCast(Form, System.Windows.Forms.Form).ShowDialog() = DialogResult.OK Then
            SaveViewModel(Form.ViewModel)

            DB.CancelChanges()

            Return DialogResult.OK
        Else
            DB.RevertChanges()

            Return DialogResult.Cancel
        End If
        End Using
    End Function

    Protected MustOverride Sub SaveViewModel(ViewModel As TViewModel)

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Friend MustInherit Class FormController(Of TModel, TViewModel)
    Implements IFormController(Of DialogResult, TModel), IDisposable

    Protected ReadOnly DB As Context

    ''' <summary>
    ''' Form and Model are overwritten on each show call and read later by HandleFormClosedEvent, so
    ''' they refer to the most recently shown form.
    ''' </summary>
    Protected Form As Forms.IForm(Of TViewModel)

    Protected Model As TModel

    Protected MustOverride Function CreateForm() As Forms.IForm(Of TViewModel)

    Protected MustOverride Function GetViewModel(model As TModel) As TViewModel

    Protected Overridable Property FormLocation As Point
    Protected Overridable Property FormSize As Size
    Protected Overridable Property FormWindowState As FormWindowState

    ''' <summary>
    ''' The manager reaches the overridable Form properties only through these delegates, so a
    ''' derived class that overrides them decides where the window's location, size and state are
    ''' kept.
    ''' </summary>
    Private ReadOnly FormStateManager As New FormStateManager(
        Function() FormLocation,
        Sub(Value) FormLocation = Value,
        Function() FormSize,
        Sub(Value) FormSize = Value,
        Function() FormWindowState,
        Sub(Value) FormWindowState = Value
    )

    Public Sub New(DB As Context)
        Me.DB = DB
    End Sub

    Public Overridable Function ShowDialog(Model As TModel) As DialogResult Implements IFormController(Of DialogResult, TModel).ShowDialog
        Me.Model = Model

        DB.StoreChanges()

        Form = CreateForm()

        ' Load fires before the modal dialog first appears, so the stored window state is applied
        ' before the user sees the window.
        AddHandler DirectCast(Form, System.Windows.Forms.Form).Load, AddressOf Form_Load

        Form.ViewModel = GetViewModel(Model)

        Dim Result = DirectCast(Form, System.Windows.Forms.Form).ShowDialog()

        ' Unlike the single-parameter controller, this one returns the raw result, so callers may
        ' see values other than OK and Cancel.
        HandleFormClosedEvent(Result)

        Return Result
    End Function

    Protected Overridable Sub SaveViewModel(ViewModel As TViewModel, Model As TModel)
    End Sub

    Protected Sub HandleFormClosedEvent(Result As DialogResult)
        If Result = DialogResult.OK Then
            SaveViewModel(Form.ViewModel, Me.Model)

            DB.CancelChanges()
        Else
            DB.RevertChanges()
        End If

        ' Uložení pozice a velikosti obrazovky jsou logicky před Dispose
        ' Pokud totiž tato data dáme po Dispose, získáme naopak hodnoty z
        ' privátní proměnné Parent a tím se dostaneme k Form.LoadForm() -> Dispose
        FormStateManager.SaveFormState(DirectCast(Form, System.Windows.Forms.Form))

        DirectCast(Form, System.Windows.Forms.Form).Dispose()
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs)
        FormStateManager.LoadFormState(DirectCast(sender, System.Windows.Forms.Form))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
End Namespace
