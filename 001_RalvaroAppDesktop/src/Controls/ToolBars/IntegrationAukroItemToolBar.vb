' Exposes a tool strip whose start, modify and stop buttons each forward their Click to a matching
' public event, so a hosting form reacts without reaching the buttons directly. Each handler
' passes on only the click's EventArgs and drops the sender.
Namespace Controls.ToolBars
Friend Class IntegrationAukroItemToolBar
    Inherits ToolStrip

#Region "Delegates"
    ''' <summary>
    ''' Handlers get the button's EventArgs but no sender, so one handler shared across several
    ''' strips cannot tell which strip raised it.
    ''' </summary>
    Delegate Sub StartButtonClickedEventHandler(ByVal e As EventArgs)
    Delegate Sub ModifyButtonClickedEventHandler(ByVal e As EventArgs)
    Delegate Sub StopButtonClickedEventHandler(ByVal e As EventArgs)
#End Region

#Region "Events"
    Public Event StartButtonClicked As StartButtonClickedEventHandler
    Public Event ModifyButtonClicked As ModifyButtonClickedEventHandler
    Public Event StopButtonClicked As StopButtonClickedEventHandler
#End Region

#Region "Constructors"
    Public Sub New()
        ' The base tool strip is set up first, and InitializeComponent then runs before any button
        ' click can be handled.
        MyBase.New()
        ' Toto volání je vyžadováno návrháři.
        InitializeComponent()

        ' Přidejte libovolný kód inicializace po volání InitializeComponent().
    End Sub
#End Region

#Region "ModifyButton events"
    Private Sub ModifyButton_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles ModifyButton.Click
        ' The EventArgs instance from the button's Click is passed on unchanged.
        RaiseEvent ModifyButtonClicked(e)
    End Sub
#End Region

#Region "StopButton events"
    Private Sub StopButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles StopButton.Click
        RaiseEvent StopButtonClicked(e)
    End Sub
#End Region

#Region "StartButton events"
    ''' <summary>
    ''' Raising with no subscriber does nothing.
    ''' </summary>
    Private Sub StartButton_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles StartButton.Click
        RaiseEvent StartButtonClicked(e)
    End Sub
#End Region
End Class
End Namespace
