Namespace Controls.ToolBars
''' <summary>
''' Toolbar pro formulář montáže.
''' </summary>
Friend Class AssemblyToolBar
#Region " Events "

    ''' <summary>
    ''' Událost kliknutí na tlačítko vytvořit.
    ''' </summary>
    Public Event CreateButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Událost kliknutí na tlačítko editovat.
    ''' </summary>
    Public Event EditButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Událost kliknutí na tlačítko smazat.
    ''' </summary>
    Public Event RemoveButtonClicked(ByVal e As EventArgs)
#End Region

#Region " @Constructors "
    ''' <summary>
    ''' Konstruktor.
    ''' </summary>
    Public Sub New()
        ' The base ToolStrip must be constructed before InitializeComponent adds the buttons to
        ' Items.
        MyBase.New()
        ' Volání požadované návrhářem.
        InitializeComponent()

    End Sub
#End Region

    ''' <summary>
    ''' The button's sender is dropped, so listeners get only the click EventArgs and know the
    ''' action from which event fired.
    ''' </summary>
    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
        RaiseEvent CreateButtonClicked(e)

    End Sub

    Private Sub tsbEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEdit.Click
        RaiseEvent EditButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Nothing is deleted here; the hosting screen decides which records are marked.
    ''' </summary>
    Private Sub tsbRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRemove.Click
        RaiseEvent RemoveButtonClicked(e)

    End Sub
End Class
End Namespace
