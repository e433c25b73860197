' Keeps at most one modify controller open per selected row key. A repeated request for a row
' already being edited focuses its window instead of opening another. Controllers come from the
' subclass and stay cached by integer key until they raise ModificationCompleted. Their refresh
' and select requests are passed on unchanged to this handler's listeners.
Namespace Controllers

	Friend MustInherit Class PrimaryEntityModifyHandler(Of TModel As Class)

		Protected ReadOnly PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver

		Private ReadOnly ModifyControllerCache As IDictionary(Of Integer, PrimaryEntityModifyController(Of TModel))

		Protected MustOverride Function ResolveModifyController() As PrimaryEntityModifyController(Of TModel)

		Public Event RefreshRequest()
		Public Event SelectRequest(PrimaryKey As Object())

		Public Sub New(PrimaryKeyResolver As DataGridView.IPrimaryKeyResolver)

			Me.PrimaryKeyResolver = PrimaryKeyResolver

			Me.ModifyControllerCache = New Dictionary(Of Integer, PrimaryEntityModifyController(Of TModel))

		End Sub

		Public Sub Execute()

			Dim PrimaryKey = Me.PrimaryKeyResolver.GetPrimaryKey

			If Not PrimaryKey Is Nothing Then

				' Single requires a one-part key and Convert.ToInt32 requires a numeric one: a key
				' of {42} gives 42, while a composite key throws.
				Dim PrimaryKeyValue = Convert.ToInt32(PrimaryKey.Single)

				If Me.ModifyControllerCache.ContainsKey(PrimaryKeyValue) Then

					Me.ModifyControllerCache(PrimaryKeyValue).Focus()

				Else

					Dim Controller As PrimaryEntityModifyController(Of TModel) = Me.ResolveModifyController()

					AddHandler Controller.ModificationCompleted, AddressOf Me.Controller_ModificationCompleted
					AddHandler Controller.RefreshRequest, AddressOf Me.Controller_RefreshRequest
					AddHandler Controller.SelectRequest, AddressOf Me.Controller_SelectRequest

					' Cached before showing, so in modal mode the entry exists while the dialog
					' runs. ModificationCompleted removes it on close.
					Me.ModifyControllerCache(PrimaryKeyValue) = Controller

					If My.Settings.ParallelWindowsEnabled Then

						Controller.Show(PrimaryKey)

					Else

						Controller.ShowDialog(PrimaryKey)

					End If

				End If

			End If

		End Sub

		Private Sub Controller_ModificationCompleted(PrimaryKey As Object())

			' Must convert the key the same way Execute does, or the cache entry would never be
			' found and removed.
			Dim Identifier As Integer = Convert.ToInt32(PrimaryKey.Single)

			If Me.ModifyControllerCache.ContainsKey(Identifier) Then

				Me.ModifyControllerCache.Remove(Identifier)

			End If

		End Sub

		Private Sub Controller_RefreshRequest()

			RaiseEvent RefreshRequest()

		End Sub

		Private Sub Controller_SelectRequest(PrimaryKey As Object())

			RaiseEvent SelectRequest(PrimaryKey)

		End Sub

	End Class

End Namespace
