' Toolbar control; creating it runs the base constructor, then InitializeComponent.
Namespace Forms.Product.Configuration
Friend Class HistoryToolBar

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
End Namespace
