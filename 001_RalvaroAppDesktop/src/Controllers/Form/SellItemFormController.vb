Namespace Controllers.Form

	''' <summary>
	''' Opens sell items in the dialog that fits their type: discounts in the discount dialog, all
	''' others in the plain item dialog.
	''' </summary>
	Friend Class SellItemFormController : Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.SellItem)

		Enum SourceType
			None
			Sell
			Product
		End Enum

		Private ReadOnly ItemFormController As Sell.ItemFormController
		Private ReadOnly DiscountItemFormController As Sell.DiscountItemFormController

		Public Sub New(ByVal DB As Ralvaro.Platform.Database.Context)
			Me.ItemFormController = New Sell.ItemFormController(DB)
			Me.DiscountItemFormController = New Sell.DiscountItemFormController(DB)
		End Sub

		Public Overloads Function ShowDialog(Model As Ralvaro.Platform.Database.SellItem) As DialogResult Implements WinFormToolkit.IFormController(Of DialogResult, Ralvaro.Platform.Database.SellItem).ShowDialog
			Return Show(Model, SourceType.None)
		End Function

		Public Overloads Function Show(Model As Ralvaro.Platform.Database.SellItem, Source As SourceType) As DialogResult
			If Model.Type = Ralvaro.Model.SellItemType.Discount Then Return DiscountItemFormController.Show(Model, Source)
			Return ItemFormController.ShowDialog(Model, Source)
		End Function

	End Class

End Namespace
