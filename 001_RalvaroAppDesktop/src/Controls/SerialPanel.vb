Imports Equin.ApplicationFramework
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database

Namespace Controls
''' <summary>
''' The serial numbers on one side of a record (the goods a service case receives or returns): the
''' usages the record holds under ViewName, one per unit of the record's product. Each serial number
''' linked takes one piece off the record's count without a serial number (IQuantity by QuantityType),
''' and each one unlinked gives it back, so the total stays the same.
''' </summary>
Public Class SerialPanel

    ''' <summary>
    ''' The record's product whose units are linked, by the quantity type the record counts them under.
    ''' </summary>
    Private Shared ReadOnly ProductProperty As New Dictionary(Of String, String) From {
        {"item_in", "IncomingProduct"},
        {"item_out", "OutgoingProduct"},
        {"product", "Product"}
    }

    Private Form As BindingForm
    Private AllowNew As Boolean
    Private EntityType As String
    Private QuantityType As String

    ''' <summary>
    ''' AllowNew: goods coming in, so a serial number is typed and one the product does not know yet
    ''' becomes a new unit of it; otherwise one of the product's units in stock is picked.
    ''' </summary>
    Public Sub LoadSerial(Form As BindingForm, AllowNew As Boolean, EntityType As String, ViewName As String, QuantityType As String)
        Me.Form = Form
        Me.AllowNew = AllowNew
        Me.EntityType = EntityType
        Me.QuantityType = QuantityType

        SerialBGV.ViewProvider = New RalvaroViewProvider
        SerialBGV.ViewName = ViewName
        SerialBGV.AutoGenerateColumns = False
        SerialBGV.DataSource = New BindingListView(Of ProductUnitUsage)(DirectCast(GetUsages(), IList))
        SerialBGV.LoadView()
    End Sub

    Public Sub SaveSerial()
        SerialBGV.SaveView()
    End Sub

    Private Function GetUsages() As Object
        Return Common.GetRelatedEntities(EntityType, SerialBGV.ViewName, Form.DataSource)
    End Function

    Private Sub ChangeQuantity(Difference As Integer)
        Dim Entity As IQuantity = DirectCast(Form.DataSource, IQuantity)
        Entity.SetQuantity(Entity.GetQuantity(QuantityType) + Difference, QuantityType)
        Form.ResetBinding()
    End Sub

    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        Dim Product As Ralvaro.Platform.Database.Product = CallByName(Form.DataSource, ProductProperty(QuantityType), CallType.Get)
        If Product Is Nothing Then Return

        Dim Unit As ProductUnit = If(AllowNew, GetNewUnit(Product), GetStockUnit(Product))
        If Unit Is Nothing Then Return

        ' One unit is linked once per side.
        If DirectCast(GetUsages(), IEnumerable).OfType(Of ProductUnitUsage).Any(Function(x) x.ProductUnit Is Unit) Then
            MessageBox.Show("Zvolené sériové číslo je již přiřazeno.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim Usage As ProductUnitUsage = Form.Database.ProductUnitUsage.Create()
        Usage.Load("product_serial", Unit, Form.Database)
        Common.AddRelatedEntity(EntityType, SerialBGV.ViewName, Form.DataSource, Usage)
        If DirectCast(Form.DataSource, IQuantity).GetQuantity(QuantityType) > 0 Then ChangeQuantity(-1) Else Form.ResetBinding()
        Helpers.BasicGridViewHelper.SelectEntity(SerialBGV, Usage)
    End Sub

    ''' <summary>
    ''' The unit of the typed serial number: the product's own, or a new one added to it.
    ''' </summary>
    Private Function GetNewUnit(Product As Ralvaro.Platform.Database.Product) As ProductUnit
        Using Input As New Forms.InputForm("Sériové číslo", "Zadejte sériové číslo:", String.Empty, False)
            If Input.ShowDialog() <> DialogResult.OK OrElse Input.Input.Trim = String.Empty Then Return Nothing

            Dim Unit As ProductUnit = Product.ProductUnitCollection.FirstOrDefault(Function(x) x.Value = Input.Input.Trim)
            If Unit Is Nothing Then
                Unit = Form.Database.ProductUnit.Create()
                Unit.Value = Input.Input.Trim
                Unit.Product = Product
                Product.ProductUnitCollection.Add(Unit)
            End If
            Return Unit
        End Using
    End Function

    Private Function GetStockUnit(Product As Ralvaro.Platform.Database.Product) As ProductUnit
        Dim Units As IList = Product.ProductUnitCollection.Where(Function(x) x.Quantity > 0).ToList
        Return New Forms.SelectBasicForm("product_serial", Units).GetSelectedEntity()
    End Function

    Private Sub RemoveButton_Click(sender As Object, e As EventArgs) Handles RemoveButton.Click
        If SerialBGV.CurrentRow Is Nothing Then Return

        Helpers.BasicGridViewHelper.RemoveRelated(EntityType, SerialBGV.ViewName, Form.DataSource, SerialBGV, Form.Database)
        ChangeQuantity(1)
    End Sub

End Class
End Namespace
