' Empty class with no members, so instances carry no state.
Namespace ViewModels
Public Class ServisDealerBulkViewModel
End Class
End Namespace
