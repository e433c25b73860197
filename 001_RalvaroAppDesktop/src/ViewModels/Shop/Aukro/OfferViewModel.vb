' Groups the data for editing one offer: title, description, the account chosen from a list, a
' category with its path and parameter collection, and the promotion options. Each promotion
' option in OfferPropagationViewModel has a matching Enabled flag, so the view can show a choice
' and lock it separately.
Namespace ViewModels.Shop.Aukro
Public Class OfferViewModel
    Public Property Title As String
    Public Property Description As String
    Public Property ProductEnabled As Boolean

    Public Property Category As OfferCategoryViewModel

    Public Property Propagation As OfferPropagationViewModel

    Public Property SelectedAccount As ComboBoxItemViewModel

    Public Property AccountCollection As IEnumerable(Of ComboBoxItemViewModel)
End Class

Public Class OfferCategoryViewModel
    Public Property CategoryPath As String
    Public Property ParameterCollection As ParameterCollectionViewModel
End Class


Public Class OfferPropagationViewModel
    Public Property Bold As Boolean
    Public Property BoldEnabled As Boolean
    Public Property Highlight As Boolean
    Public Property HighlightEnabled As Boolean
    Public Property Prior As Boolean
    Public Property PriorEnabled As Boolean
End Class 'OfferPropagationViewModel
End Namespace
