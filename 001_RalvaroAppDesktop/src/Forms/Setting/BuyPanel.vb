' LoadData stores the given database context, then initializes the status list control with this
' panel and that context.
Imports Ralvaro.Database
Imports Ralvaro.Database.Controls

Namespace Forms.Setting
Friend Class BuyPanel
    Private DB As RalvaroContext

    Public Sub LoadData(DB As RalvaroContext)
        Me.DB = DB
        StatusListControl.Initialize(Me, DB)
    End Sub

End Class
End Namespace
