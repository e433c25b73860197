' Empty class with no members, so instances carry no state.
Namespace ViewModels
Public Class ServisCustomerViewModel
End Class
End Namespace
