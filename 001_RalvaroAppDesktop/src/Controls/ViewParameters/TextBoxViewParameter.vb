' Edits one language version of a product title in a plain text box, copying the model's Value
' into the box on Load and back on Save. Its label comes from the model's language through a fixed
' name table.
Imports Ralvaro.Model

Namespace Controls.ViewParameters
Friend Class TextBoxViewParameter
    Inherits Object
    Implements IViewParameter

    Private ReadOnly Languages As New Dictionary(Of LanguageType, String) From {
        {LanguageType.Czech, "Čeština"},
        {LanguageType.Polish, "Polština"}
    }

    Protected WithEvents _Control As TextBox
    Dim _Model As Ralvaro.App.Desktop.ViewModels.Product.TitleViewModel

    Public ReadOnly Property Control As Control Implements IViewParameter.Control
        Get
            Return Me._Control
        End Get
    End Property

    Public Sub New(ByVal Model As Ralvaro.App.Desktop.ViewModels.Product.TitleViewModel)
        MyBase.New()
        Me._Model = Model
        Me._Control = New TextBox() With {.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top}
    End Sub

    Public Sub Load() Implements IViewParameter.Load
        Me._Control.Text = Me._Model.Value
    End Sub

    Public ReadOnly Property Name As String Implements IViewParameter.Name
        Get
            ' A language missing from the Languages table makes this lookup throw
            ' KeyNotFoundException, so only Czech and Polish titles can be labelled.
            Return Me.Languages(Me._Model.Language)
        End Get
    End Property

    Public Sub Save() Implements IViewParameter.Save
        Me._Model.Value = Me._Control.Text
    End Sub
End Class
End Namespace
