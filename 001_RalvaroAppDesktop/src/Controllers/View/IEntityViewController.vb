Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.View
Imports Ralvaro.App.Desktop.Model.Search

Namespace Controllers.View

    ''' <summary>
    ''' Sender in RefreshRequest lets one handler serve several controllers.
    ''' </summary>
    Friend Interface IEntityViewController

        ''' <summary>
        ''' Požadavek na obnovení zobrazení.
        ''' </summary>
        Event RefreshRequest(ByVal Sender As IEntityViewController)

        ''' <summary>
        ''' Vrátí panel nástrojů.
        ''' </summary>
        Function GetToolBar() As ToolStrip

        Sub HandleLoadedEvent()
        ''' <summary>
        ''' Receives the raw EventArgs, so the handler must check the type itself.
        ''' </summary>
        Sub HandleSelectRequest(ByVal e As EventArgs)

    End Interface

End Namespace
