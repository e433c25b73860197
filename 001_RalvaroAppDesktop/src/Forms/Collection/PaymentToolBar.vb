' Turns the payment toolbar's button clicks into request events, so the subscribing order form
' decides how payments are added, edited or removed.
Namespace Forms.Collection
	''' <summary>
	''' Nástrojová lišta pro práci s platbami ve formuláři objednávky.
	''' </summary>
	Friend Class PaymentToolBar
		Inherits ToolStrip

		''' <summary>
		''' Each add button has its own event, so a subscriber can tell bank, cash and chosen
		''' additions apart without inspecting the sender.
		''' </summary>
		Public Event AddBankRequest(sender As Object, e As EventArgs)
		Public Event AddCashRequest(sender As Object, e As EventArgs)
		Public Event AddChooseRequest(sender As Object, e As EventArgs)
		Public Event EditRequest(sender As Object, e As EventArgs)
		Public Event RemoveRequest(sender As Object, e As EventArgs)

#Region " Component Designer Support "

		''' <summary>
		''' The Handles clauses below bind only once InitializeComponent assigns the button fields,
		''' so that call must stay in the constructor.
		''' </summary>
		Public Sub New()
			MyBase.New()

			' This call is required by the Component Designer.
			InitializeComponent()

		End Sub

#End Region
		
#Region " Controls Events "

		''' <summary>
		''' The clicked button, not the toolbar, is passed on as sender to subscribers.
		''' </summary>
		Private Sub AddBankButton_Click(sender As Object, e As EventArgs) Handles AddBankButton.Click
			RaiseEvent AddBankRequest(sender, e)
		End Sub

		Private Sub AddCashButton_Click(sender As Object, e As EventArgs) Handles AddCashButton.Click
			RaiseEvent AddCashRequest(sender, e)
		End Sub

		Private Sub AddChooseButton_Click(sender As Object, e As EventArgs) Handles AddChooseButton.Click
			RaiseEvent AddChooseRequest(sender, e)
		End Sub

		Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
			RaiseEvent EditRequest(sender, e)
		End Sub

		Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
			RaiseEvent RemoveRequest(sender, e)
		End Sub

#End Region

	End Class
End Namespace
