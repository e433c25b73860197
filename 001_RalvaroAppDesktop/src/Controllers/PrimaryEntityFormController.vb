' Opens the form modelessly. Show repeats the ShowDialog setup but returns at once. Later, the
' form's FormClosed event runs the shared save-or-revert and state-saving step, then raises
' FormClosed with the result.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database

Namespace Controllers
Friend MustInherit Class PrimaryEntityFormController(Of TModel, TViewModel)
    Inherits FormController(Of TModel, TViewModel)
    Implements IPrimaryEntityFormController(Of TModel)

    Public Event FormClosed(Result As DialogResult) Implements IPrimaryEntityFormController(Of TModel).FormClosed

    Public Sub New(DB As Context)
        MyBase.New(DB)
    End Sub

    Public Sub Focus() Implements IPrimaryEntityFormController(Of TModel).Focus
        DirectCast(Form, System.Windows.Forms.Form).Select()
    End Sub

    Public Sub Show(Model As TModel) Implements IPrimaryEntityFormController(Of TModel).Show
        Me.Model = Model

        DB.StoreChanges()

        Form = CreateForm()

        ' No Load handler is attached here, so the stored window location and size are not applied
        ' on this path, though they are still saved on close.
        AddHandler DirectCast(Form, System.Windows.Forms.Form).FormClosed, AddressOf Form_FormClosed

        DirectCast(Form, System.Windows.Forms.Form).ShowInTaskbar = True
        Form.ViewModel = GetViewModel(Model)
        DirectCast(Form, System.Windows.Forms.Form).Show()
    End Sub

    Private Sub Form_FormClosed(sender As Object, e As FormClosedEventArgs)
        Dim Result = DirectCast(Form, System.Windows.Forms.Form).DialogResult

        HandleFormClosedEvent(Result)

        RaiseEvent FormClosed(Result)
    End Sub
End Class
End Namespace
