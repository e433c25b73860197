Namespace Forms.Collection
	''' <summary>
	''' Nástrojová lišta pro práci se zásilkami ve formuláři objednávky.
	''' </summary>
	Friend Class ParcelToolBar
		Inherits ToolStrip

		''' <summary>
		''' Sender is the clicked button, not this toolbar.
		''' </summary>
		Public Event AddRequest(sender As Object, e As EventArgs)
		Public Event EditRequest(sender As Object, e As EventArgs)
		Public Event RemoveRequest(sender As Object, e As EventArgs)

#Region " Component Designer Support "

		''' <summary>
		''' The Handles clauses attach only once InitializeComponent assigns the button fields.
		''' </summary>
		Public Sub New()
			MyBase.New()

			' This call is required by the Component Designer.
			InitializeComponent()

		End Sub

#End Region

#Region " Controls Events "

		Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
			RaiseEvent AddRequest(sender, e)
		End Sub

		Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
			RaiseEvent EditRequest(sender, e)
		End Sub

		''' <summary>
		''' The tooltip here says removal deletes the parcel completely.
		''' </summary>
		Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
			RaiseEvent RemoveRequest(sender, e)
		End Sub

#End Region

	End Class
End Namespace
