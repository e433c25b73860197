' Creates a parcel tied to an existing entity. The parcel is linked and added to the context only
' when the user confirms the parcel form. The parameterless constructor builds its own
' RalvaroContext, while the other shares the given context with the form controller.
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.Platform.Database

Namespace Controllers

	Friend Class ParcelController

		Private ReadOnly DB As Ralvaro.Platform.Database.Context
		Private ReadOnly FormController As ParcelFormController
		Private ReadOnly ModelFactory As Ralvaro.Platform.Database.Factories.ParcelFactory

		Public Sub New()

			Me.New(New RalvaroContext)

		End Sub

		Public Sub New(DB As Ralvaro.Platform.Database.Context)

			Me.DB = DB
			Me.FormController = New ParcelFormController(DB)
			Me.ModelFactory = New Ralvaro.Platform.Database.Factories.ParcelFactory

		End Sub

		Public Sub AddLocalRelated(ViewName As String, Entity As Object)

			Dim NewItem As Parcel = Me.ModelFactory.Create(Me.DB)

			' The parcel is loaded from the related entity before the form opens, so the dialog
			' shows values taken from it.
			NewItem.Load(ViewName, Entity, Me.DB)

			If Me.FormController.ShowDialog(NewItem) = DialogResult.OK Then

				Common.AddRelatedEntity(ViewName, "parcel", Entity, NewItem)

				' The parcel is only added here, with no SaveChanges. Persisting it is left to
				' whoever owns this context.
				Me.DB.Parcel.Add(NewItem)

			End If

		End Sub

	End Class

End Namespace
