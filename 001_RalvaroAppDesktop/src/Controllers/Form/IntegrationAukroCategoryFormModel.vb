' Holds the Aukro category picked in the category selection form.
Namespace Controllers.Form
Friend Class IntegrationAukroCategoryFormModel

#Region "Properties"

    Public Property SelectedCategory As Ralvaro.Platform.Database.IntegrationAukroCategory

#End Region

End Class
End Namespace
