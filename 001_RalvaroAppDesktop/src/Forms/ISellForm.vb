' Sell form contract that reports which item row is selected and when its Aukro payment button is
' clicked, and lets callers enable that payment action.
Imports Ralvaro.App.Desktop.ViewModels.Sell

Namespace Forms

    Friend Interface ISellForm

        Event ItemRowSelected(ByVal ItemRowViewModel As ItemRowViewModel)
        Event IntegrationAukroItemPaymentButtonClicked(ByVal ItemRowViewModel As ItemRowViewModel)

        WriteOnly Property IntegrationAukroItemPaymentEnabled As Boolean

    End Interface

End Namespace
