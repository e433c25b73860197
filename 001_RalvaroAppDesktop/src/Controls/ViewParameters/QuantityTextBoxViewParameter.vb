' Edits a 16-bit quantity from its view model in a masked text box. Load writes the number as text
' and Save parses it back. The whole text is selected on focus, so typing replaces the old
' quantity.
Namespace Controls.ViewParameters
Friend Class QuantityTextBoxViewParameter
    Implements IViewParameter

    Protected WithEvents _Control As MaskedTextBox
    Private _Model As ViewModels.ViewParameter.TextBoxParameterViewModel(Of Int16)

    Sub New(ByVal Model As ViewModels.ViewParameter.TextBoxParameterViewModel(Of Int16))
        Me._Model = Model
        Me._Control = New MaskedTextBox() With {.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top}
    End Sub

    Public ReadOnly Property Control As System.Windows.Forms.Control Implements IViewParameter.Control
        Get
            Return Me._Control
        End Get
    End Property

    Public Sub Load() Implements IViewParameter.Load
        Me._Control.Text = Me._Model.Value.ToString()
    End Sub

    Public ReadOnly Property Name As String Implements IViewParameter.Name
        Get
            Return Me._Model.Name
        End Get
    End Property

    Public Sub Save() Implements IViewParameter.Save
        Dim Value As String = Me._Control.Text
        ' TryParse writes 0 when the text is not a valid Int16, so an empty box or text such as
        ' 40000 stores 0 in the model.
        Short.TryParse(Value, Me._Model.Value)
    End Sub

    Private Sub _Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Control.GotFocus
        CType(sender, MaskedTextBox).SelectAll()
    End Sub
End Class
End Namespace
