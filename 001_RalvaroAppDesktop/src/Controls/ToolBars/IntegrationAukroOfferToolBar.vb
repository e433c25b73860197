' Mirrors the item tool strip with start, edit and remove buttons: each button's Click raises the
' matching public event, which carries only the click's EventArgs, so a hosting form can act on an
' offer without reaching the buttons.
Namespace Controls.ToolBars
Friend Class IntegrationAukroOfferToolBar
    Inherits ToolStrip

#Region "Delegates"
    ''' <summary>
    ''' As with the other strips, subscribers receive no sender and must already know which strip
    ''' they attached to.
    ''' </summary>
    Delegate Sub StartButtonClickedEventHandler(ByVal e As EventArgs)
    Delegate Sub EditButtonClickedEventHandler(ByVal e As EventArgs)
    Delegate Sub RemoveButtonClickedEventHandler(ByVal e As EventArgs)
#End Region

#Region "Events"
    Public Event StartButtonClicked As StartButtonClickedEventHandler
    Public Event EditButtonClicked As EditButtonClickedEventHandler
    Public Event RemoveButtonClicked As RemoveButtonClickedEventHandler
#End Region

#Region "Constructors"
    Public Sub New()
        ' The base tool strip is set up before InitializeComponent runs.
        MyBase.New()
        ' Toto volání je vyžadováno návrháři.
        InitializeComponent()

        ' Přidejte libovolný kód inicializace po volání InitializeComponent().
    End Sub
#End Region

#Region "StartButton events"
    Private Sub StartButton_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles StartButton.Click
        RaiseEvent StartButtonClicked(e)
    End Sub
#End Region

#Region "EditButton events"
    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        RaiseEvent EditButtonClicked(e)
    End Sub
#End Region

#Region "RemoveButton events"
    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        ' A click with no subscriber attached to RemoveButtonClicked raises nothing.
        RaiseEvent RemoveButtonClicked(e)
    End Sub
#End Region
End Class
End Namespace
