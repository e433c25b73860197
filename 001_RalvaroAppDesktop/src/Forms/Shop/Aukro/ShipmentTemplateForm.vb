' Edits one shipment template in a dialog. The template's shipment links are shown in a grid,
' sorted by ShipmentId, and a combo box is bound to the template's DeliveryWhoPays. The grid's
' saved layout is restored on load and stored again on closing. Enter and Escape trigger the OK
' and Cancel toolbar buttons, and the Add button offers only shipments that are not yet linked.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Helpers
Imports Ralvaro.App.Desktop.Helpers.Form.Shop
Imports Ralvaro.Model.Shop
Imports Ralvaro.Platform.Database
Imports Equin.ApplicationFramework
Imports WinFormToolkit

Namespace Forms.Shop.Aukro

    Public Class ShipmentTemplateForm
        Inherits BindingForm

        Private Sequence As Integer = 1
        ''' <summary>
        ''' Sortable view over the template's ShipmentCollection, which is the grid's data source.
        ''' </summary>
        Private ShipmentBLV As BindingListView(Of IntegrationAukroShipmentTemplateShipment)

        Public Sub New()

            ' Tento hovor je vyžadován návrhářem.
            InitializeComponent()

            ' Přidejte prosím libovolnou inicializaci po zavolání metody InitializeComponent().
            ShipmentBGV.ViewProvider = New RalvaroViewProvider
        End Sub

        Private Sub Me_Load(sender As Object, e As System.EventArgs) Handles Me.Load
            ShipmentBGV.AutoGenerateColumns = False
            ' DataSource must be an IntegrationAukroShipmentTemplate, or this cast throws.
            ShipmentBLV = New BindingListView(Of IntegrationAukroShipmentTemplateShipment)(CType(DataSource, IntegrationAukroShipmentTemplate).ShipmentCollection)
            ShipmentBLV.Sort = "ShipmentId ASC"
            ShipmentBGV.DataSource = ShipmentBLV
            ' The combo's index is stored as DeliveryWhoPays and is written back only when the
            ' combo validates.
            cbWhoPays.DataBindings.Add("SelectedIndex", BindingSource, "DeliveryWhoPays", False, DataSourceUpdateMode.OnValidation)

            ShipmentBGV.LoadView()

        End Sub

        Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            ShipmentBGV.SaveView()
        End Sub

        Private Sub Me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Enter
                    tsbOK.PerformClick()
                Case System.Windows.Forms.Keys.Escape
                    tsbCancel.PerformClick()
            End Select
        End Sub

        Private Sub tsbOK_Click(sender As Object, e As System.EventArgs) Handles tsbOK.Click
            ' Moving focus away validates the focused control, so pending bound edits are
            ' committed before the dialog closes.
            ProcessTabKey(False)
            DialogResult = System.Windows.Forms.DialogResult.OK
        End Sub

        Private Sub tsbCancel_Click(sender As Object, e As System.EventArgs) Handles tsbCancel.Click
            ProcessTabKey(False)
            ' The dialog stays open unless AcceptChanges returns True.
            If AcceptChanges(Database) Then DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Sub

        Private Sub tsbAdd_Click(sender As System.Object, e As System.EventArgs) Handles tsbAdd.Click
            Dim ItemsToAdd As New List(Of Object)
            For Each Shipment As IntegrationAukroShipment In Database.IntegrationAukroShipment
                ' Links are matched by reference. For example, with three shipments where one is
                ' already linked, two are offered.
                If Not CType(DataSource, IntegrationAukroShipmentTemplate).ShipmentCollection.Any(Function(PS) PS.Shipment Is Shipment) Then
                    ItemsToAdd.Add(Shipment)
                End If
            Next
            AukroHelper.AddShipment("shop_aukro_shipment_template", "shop_aukro_shipment_template_shipment", DataSource, ItemsToAdd, ShipmentBGV, Database)
        End Sub

        ''' <summary>
        ''' Double-clicking a grid row opens the same editor as the Edit button.
        ''' </summary>
        Private Sub tsbEdit_Click(sender As Object, e As System.EventArgs) Handles tsbEdit.Click, ShipmentBGV.DoubleClick
            BasicGridViewHelper.EditRelatedForm("shop_aukro_shipment_template_shipment", Database, ShipmentBGV)
        End Sub

        Private Sub tsbRemove_Click(sender As System.Object, e As System.EventArgs) Handles tsbRemove.Click
            BasicGridViewHelper.RemoveRelated("shop_aukro_shipment_template", "shop_aukro_shipment_template_shipment", DataSource, ShipmentBGV, Database, False)
        End Sub

    End Class

End Namespace
