' Turns clicks on four toolbar buttons into add, copy, edit and remove request events, so the
' hosting form decides what each action does. Each handler passes the original sender and
' arguments straight through, so listeners receive the clicked button, not the toolbar, as sender.
Namespace Forms.Collection
Class BuyToolBar

    ''' <summary>
    ''' InitializeComponent assigns the button fields, and the Handles clauses below only take
    ''' effect once those fields are set, so it must run before anything else touches the buttons.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Toto volání je vyžadováno návrhářem.
        InitializeComponent()

        ' Přidejte všechna daší inicializace po volání funkce InitializeComponent().

    End Sub

#Region "private variables"
#End Region

#Region "Event delegates"
    Public Event AddRequest(sender As Object, e As EventArgs)

    Public Event CopyRequest(sender As Object, e As EventArgs)

    Public Event EditRequest(sender As Object, e As EventArgs)

    Public Event RemoveRequest(sender As Object, e As EventArgs)

#End Region
#Region "Shared Methods"
#End Region

#Region "Constructors, Finalizers, and Dispose"
#End Region

#Region "Properties"
#End Region

#Region "Methods"
#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Unlike the other three handlers, this one is wired to ButtonClick rather than Click.
    ''' </summary>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.ButtonClick
        RaiseEvent AddRequest(sender, e)
    End Sub

    Private Sub CopyButton_Click(sender As Object, e As EventArgs) Handles CopyButton.Click
        RaiseEvent CopyRequest(sender, e)
    End Sub

    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        RaiseEvent EditRequest(sender, e)
    End Sub

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        RaiseEvent RemoveRequest(sender, e)
    End Sub

#End Region

End Class
End Namespace
