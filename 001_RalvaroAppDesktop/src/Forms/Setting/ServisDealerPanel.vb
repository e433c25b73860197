Namespace Forms.Setting
Friend Class ServisDealerPanel

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Property DB As RalvaroContext

    ''' <summary>
    ''' Caller's context is shared with the status list; panel never disposes it.
    ''' </summary>
    Public Sub LoadData(ByVal DB As RalvaroContext)

        Me.DB = DB
        Me.StatusListControl.Initialize(DB)

    End Sub

End Class
End Namespace
