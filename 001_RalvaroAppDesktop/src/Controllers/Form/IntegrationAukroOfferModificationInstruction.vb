' Holds the choices gathered by ModifyFormController's dialog: the account, the category and the
' price instruction. Members nobody has set stay Nothing.
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    Public Class IntegrationAukroOfferModificationInstruction

        Public Property Account As IntegrationAukroAccount
        Public Property Category As IntegrationAukroCategory
        Public Property Price As IntegrationAukroOfferPriceModificationInstruction

    End Class
End Namespace
