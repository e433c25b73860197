' Opens the buy-item dialog by passing the item and a tag for where it came from to an item form
' controller that shares this controller's database context, and returns that dialog's result.
Namespace Controllers.Form

	Friend Class BuyItemFormController : Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.BuyItem)

		Enum SourceType
			None
			Buy
			Product
		End Enum

		Private ReadOnly DB As Model.Context
		Private ReadOnly ItemFormController As Buy.ItemFormController
		Private ReadOnly ItemWithConfigurationFormController As Buy.ItemWithConfigurationFormController

		Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
			Me.DB = DB
			Me.ItemFormController = New Buy.ItemFormController(DB)
			Me.ItemWithConfigurationFormController = New Buy.ItemWithConfigurationFormController(DB)
		End Sub

		Public Overloads Function ShowDialog(Model As Ralvaro.Platform.Database.BuyItem) As DialogResult Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.BuyItem).ShowDialog
			' The interface entry point has no origin to report, so it always passes
			' SourceType.None.
			Return Show(Model, SourceType.None)
		End Function

		Public Overloads Function Show(Model As Ralvaro.Platform.Database.BuyItem, Source As SourceType) As DialogResult
			Return ItemFormController.Show(Model, Source)
		End Function

	End Class

End Namespace
