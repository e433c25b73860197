Imports Ralvaro.App.Desktop.Controllers
Imports Ralvaro.App.Desktop.Controllers.Form
Imports Ralvaro.App.Desktop.Controllers.View
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.Window
Imports WinFormToolkit

Namespace Forms
''' <summary>
''' The main window: the list of the modules the settings turn on beside one grid that shows the
''' chosen module's view, with its toolbar, paging and search.
''' </summary>
Friend Class MainForm

    Private WithEvents Controller As ViewController

    Public Sub New()
        InitializeComponent()
        ' The controller is built on DataGridControl, so it must be created after
        ' InitializeComponent. Rows open in the module's own window.
        Controller = New ViewController(DataGridControl, True)
        AddHandler DataGridControl.GridView.SelectionChanged, AddressOf GridView_SelectionChanged
    End Sub

    ''' <summary>
    ''' Lists the modules the view model turns on, in this order, and shows the window.
    ''' </summary>
    Public Overloads Function ShowDialog(ViewModel As MainViewModel) As DialogResult
        Dim Views As New List(Of String)
        If ViewModel.SellViewEnabled Then Views.Add("sell")
        If ViewModel.ProductViewEnabled Then Views.Add("product")
        If ViewModel.BuyViewEnabled Then Views.Add("buy")
        If ViewModel.CustomerViewEnabled Then Views.Add("customer")
        If ViewModel.InvoiceViewEnabled Then Views.Add("invoice")
        If ViewModel.PaymentViewEnabled Then Views.Add("payment")
        If ViewModel.ParcelViewEnabled Then Views.Add("parcel")
        If ViewModel.AssemblyViewEnabled Then Views.Add("assembly")
        If ViewModel.ServisViewEnabled Then Views.AddRange({"servis_customer", "servis_customer_bulk", "servis_dealer", "servis_dealer_bulk"})
        If ViewModel.IntegrationAukroViewEnabled Then Views.AddRange({"shop_aukro_item", "integration_aukro_offer", "shop_aukro_deal"})
        AukroCategoryMappingMenuItem.Visible = ViewModel.IntegrationAukroViewEnabled
        ' The waiting sell actions (SellActionForm) go with the order module.
        If ViewModel.SellViewEnabled Then ToolsMenuItem.DropDownItems.Add("Akce objednávek...", My.Resources.flag, AddressOf SellActionMenuItem_Click)

        ' The list shows each view's own name from the database.
        Using DB As New RalvaroContext
            Dim Names As Dictionary(Of String, String) = DB.View.Where(Function(x) Views.Contains(x.Id)).ToDictionary(Function(x) x.Id, Function(x) x.Name)
            ModuleListBox.DataSource = Views.Where(Function(x) Names.ContainsKey(x)).Select(Function(x) New KeyValueViewModel(Of String, String) With {.Key = x, .Value = Names(x)}).ToList()
        End Using

        Return ShowDialog()
    End Function

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        If My.Settings.MainFormSplitterDistance > 0 Then
            MainSplitContainer.SplitterDistance = My.Settings.MainFormSplitterDistance
        End If

        ' Loads the first module before the splash form is hidden.
        LoadSelectedModule()
        AddHandler ModuleListBox.SelectedIndexChanged, AddressOf ModuleListBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' On the first start the welcome window offers the example data, which the grid then shows.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Using DB As New RalvaroContext
            If Not Global.Ralvaro.Platform.Database.Setting.GetFirstStartup(DB) Then Return
        End Using
        Using Welcome As New frmWelcome
            If Welcome.ShowDialog(Me) = DialogResult.Yes AndAlso Controller.CurrentViewName IsNot Nothing Then
                Controller.Refresh()
            End If
        End Using
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The grid's columns, scroll and sort go to the view rows, the form grids' layouts too.
        Controller.Save()
        RalvaroViewProvider.Persist()
        My.Settings.MainFormSplitterDistance = MainSplitContainer.SplitterDistance
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F AndAlso e.Control Then
            Controller.InitializeSearch()
            ' Stops the F from also reaching the focused control.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub ModuleListBox_SelectedIndexChanged(sender As Object, e As EventArgs)
        LoadSelectedModule()
    End Sub

    Private Sub LoadSelectedModule()
        Dim Item = TryCast(ModuleListBox.SelectedItem, KeyValueViewModel(Of String, String))
        If Item IsNot Nothing AndAlso Item.Key <> Controller.CurrentViewName Then
            Controller.Load(Item.Key)
        End If
    End Sub

#Region "Controller"

    Private Sub Controller_Loaded(e As LoadedEventArgs) Handles Controller.Loaded
        ' The previous view's toolbar is disposed, because Clear only detaches it.
        For Each Control As Control In ToolStripContainer.TopToolStripPanel.Controls
            Control.Dispose()
        Next
        ToolStripContainer.TopToolStripPanel.Controls.Clear()
        If e.ToolBar IsNot Nothing Then
            ToolStripContainer.TopToolStripPanel.Controls.Add(e.ToolBar)
        End If
        Text = String.Format("Ralvaro - {0}", e.Title)
        LoadPaginationViewModel(e.Pagination)
        LoadRowCountViewModel()
    End Sub

    Private Sub Controller_Reloaded(e As ReloadedEventArgs) Handles Controller.Reloaded
        LoadPaginationViewModel(e.Pagination)
        LoadRowCountViewModel()
    End Sub

    Private Sub GridView_SelectionChanged(sender As Object, e As EventArgs)
        LoadRowCountViewModel()
    End Sub

#End Region

#Region "Pagination"

    Private Sub FirstViewPageButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FirstViewPageButton.Click
        Controller.NavigateFirst()
    End Sub

    Private Sub PreviousViewPageButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PreviousViewPageButton.Click
        Controller.NavigatePrevious()
    End Sub

    Private Sub NextViewPageButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NextViewPageButton.Click
        Controller.NavigateNext()
    End Sub

    Private Sub LastViewPageButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LastViewPageButton.Click
        Controller.NavigateLast()
    End Sub

    ''' <summary>
    ''' Enter in the page box goes to the typed page; Navigate keeps it within the pages.
    ''' </summary>
    Private Sub ViewPageTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ViewPageTextBox.KeyDown
        Dim PageNumber As Integer
        If e.KeyCode = Keys.Enter AndAlso Integer.TryParse(ViewPageTextBox.Text, PageNumber) Then
            Controller.Navigate(PageNumber)
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub LoadPaginationViewModel(ViewModel As PaginationViewModel)
        ' The navigation controls appear only if at least one of the page buttons is enabled.
        Dim HasPagination As Boolean = ViewModel.FirstButtonEnabled OrElse ViewModel.PreviousButtonEnabled OrElse ViewModel.NextButtonEnabled OrElse ViewModel.LastButtonEnabled
        FirstViewPageButton.Visible = HasPagination
        PreviousViewPageButton.Visible = HasPagination
        ViewPageTextBox.Visible = HasPagination
        NextViewPageButton.Visible = HasPagination
        LastViewPageButton.Visible = HasPagination
        FirstViewPageButton.Enabled = ViewModel.FirstButtonEnabled
        PreviousViewPageButton.Enabled = ViewModel.PreviousButtonEnabled
        ViewPageTextBox.Text = ViewModel.PageNumber.ToString()
        NextViewPageButton.Enabled = ViewModel.NextButtonEnabled
        LastViewPageButton.Enabled = ViewModel.LastButtonEnabled
    End Sub

    Private Sub LoadRowCountViewModel()
        CountLabel.Text = String.Format("Vybráno {0}/{1} záznamů", DataGridControl.GridView.SelectedRows.Count, DataGridControl.GridView.Rows.Count)
    End Sub

#End Region

#Region "Menu"

    Private Sub ExitMenuItem_Click(sender As Object, e As EventArgs) Handles ExitMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' The imported orders and customers show once the grid reloads.
    ''' </summary>
    Private Sub XmlImportMenuItem_Click(sender As Object, e As EventArgs) Handles XmlImportMenuItem.Click
        TaskRunner.Execute(New Tasks.Shop.Xml.ImportTask)
        If Controller.CurrentViewName IsNot Nothing Then
            Controller.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' The mapping of the shop's categories to Aukro categories; kept only on OK.
    ''' </summary>
    Private Sub AukroCategoryMappingMenuItem_Click(sender As Object, e As EventArgs) Handles AukroCategoryMappingMenuItem.Click
        Using DB As New RalvaroContext, MappingController As New IntegrationAukroCategoryMappingFormController(DB)
            If MappingController.ShowDialog() = DialogResult.OK Then DB.SaveChanges()
        End Using
    End Sub

    Private Sub SellActionMenuItem_Click(sender As Object, e As EventArgs)
        Using DB As New RalvaroContext
            Call New SellActionFormController(DB).ShowDialog()
        End Using
        If Controller.CurrentViewName IsNot Nothing Then Controller.Refresh()
    End Sub

    ''' <summary>
    ''' The notifications since the last look.
    ''' </summary>
    Private Sub NotificationMenuItem_Click(sender As Object, e As EventArgs) Handles NotificationMenuItem.Click
        Using DB As New RalvaroContext
            Call New NotificationCollectionFormController(DB).ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' The grid's layout is saved first, so the view settings start from it; after OK the module
    ''' is read again from a new context, so page size, columns and lookups changed there apply.
    ''' </summary>
    Private Sub SettingMenuItem_Click(sender As Object, e As EventArgs) Handles SettingMenuItem.Click
        Controller.Save()
        Using Form As New SettingForm
            If Form.ShowDialog(Me) = DialogResult.OK AndAlso Controller.CurrentViewName IsNot Nothing Then
                Controller.RefreshContext()
            End If
        End Using
    End Sub

    Private Sub HelpMenuItem_Click(sender As Object, e As EventArgs) Handles HelpMenuItem.Click
        Help.Show(Controller.CurrentViewName)
    End Sub

#End Region

End Class
End Namespace
