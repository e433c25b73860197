Imports System.Data.Entity
Imports System.IO
Imports Ralvaro.Model

''' <summary>
''' Entity and form plumbing keyed by view names ("sell", "sell_item", ...): entity sets, the edit
''' form of a view, the collections that join an entity to its related entities and their sequence
''' numbers, the print menu and the CSV file dialog.
''' </summary>
Module Common

    ''' <summary>
    ''' Collection property of the parent that holds the related entities, by "parent|related".
    ''' </summary>
    Private ReadOnly RelatedCollection As New Dictionary(Of String, String) From {
        {"assembly|assembly_product", "AssemblyProduct"},
        {"buy|buy_item", "ItemCollection"},
        {"buy_item|buy_item_configuration", "ConfigurationCollection"},
        {"buy_item|shop_aukro_deal", "IntegrationAukroDealCollection"},
        {"category|category_param", "ParameterCollection"},
        {"parcel|parcel_unit", "Units"},
        {"product|buy_item", "BuyItemCollection"},
        {"product|product_parcel", "ParcelCollection"},
        {"product|sell_item", "SellItemCollection"},
        {"product|shop_aukro_item", "IntegrationAukroItemCollection"},
        {"product_serial|product_serial_compose", "ProductSerialCompose"},
        {"sell|parcel", "ParcelCollection"},
        {"sell|payment", "PaymentCollection"},
        {"sell|sell_item", "ItemCollection"},
        {"sell_item|order_item_configuration", "ConfigurationCollection"},
        {"sell_item|shop_aukro_deal", "IntegrationAukroDealCollection"},
        {"servis_customer|parcel", "ParcelCollection"},
        {"servis_customer|product_serial_usage_item_in", "ProductSerialUsageIn"},
        {"servis_customer|product_serial_usage_item_out", "ProductSerialUsageOut"},
        {"servis_customer_bulk|parcel", "ParcelCollection"},
        {"servis_customer_bulk|servis_customer", "CustomerServisCollection"},
        {"servis_dealer|parcel", "ParcelCollection"},
        {"servis_dealer|product_serial_usage_item_in", "ProductSerialUsageIn"},
        {"servis_dealer|product_serial_usage_item_out", "ProductSerialUsageOut"},
        {"servis_dealer_bulk|parcel", "ParcelCollection"},
        {"servis_dealer_bulk|servis_dealer", "DealerServisCollection"},
        {"shop_aukro_item|shop_aukro_item_description", "IntegrationAukroItemDescription"},
        {"shop_aukro_offer|shop_aukro_item", "Items"},
        {"shop_aukro_shipment_template|shop_aukro_shipment_template_shipment", "ShipmentCollection"}
    }

#Region "Entities"

    Public Function GetDBSet(ViewName As String, DB As Ralvaro.Model.Context) As DbSet
        Return DB.GetDBSet(ViewName)
    End Function

    ''' <summary>
    ''' A new entity of the view's set, not yet added to it.
    ''' </summary>
    Public Function CreateEntity(EntityType As String, DB As Ralvaro.Model.Context) As Object
        Return GetDBSet(EntityType, DB).Create()
    End Function

    ''' <summary>
    ''' IDs holds the key values in key order; a row that no longer exists gives Nothing.
    ''' </summary>
    Public Function GetEntity(ViewName As String, DB As Ralvaro.Model.Context, IDs As Object()) As Object
        Return GetDBSet(ViewName, DB).Find(IDs)
    End Function

    Public Function GetEntities(Of T)(ViewName As String, DB As Ralvaro.Model.Context, IDs As IList(Of Object())) As List(Of T)
        Return IDs.Select(Function(x) GetEntity(ViewName, DB, x)).Cast(Of T)().ToList()
    End Function

#End Region

#Region "Related entities"

    ''' <summary>
    ''' The collection (or, for a single related entity, the navigation value) that joins Entity to
    ''' its related entities; it offers Add and Remove.
    ''' </summary>
    Public Function GetRelatedEntities(EntityType As String, RelatedEntityType As String, Entity As Object) As Object
        Return CallByName(Entity, RelatedCollection(EntityType & "|" & RelatedEntityType), CallType.Get)
    End Function

    Public Sub AddRelatedEntity(EntityType As String, RelatedEntityType As String, Entity As Object, RelatedEntity As Object)
        GetRelatedEntities(EntityType, RelatedEntityType, Entity).Add(RelatedEntity)
    End Sub

    ''' <summary>
    ''' Unlike unassigning, the related entity is also deleted in the context; one never saved
    ''' (e.g. a new unit of a new parcel) is only dropped.
    ''' </summary>
    Public Sub RemoveRelatedEntity(EntityType As String, RelatedEntityType As String, Entity As Object, RelatedEntity As Object, DB As Ralvaro.Model.Context)
        GetRelatedEntities(EntityType, RelatedEntityType, Entity).Remove(RelatedEntity)
        Dim Entry = DB.Entry(RelatedEntity)
        Entry.State = If(Entry.State = EntityState.Added OrElse Entry.State = EntityState.Detached, EntityState.Detached, EntityState.Deleted)
    End Sub

    ''' <summary>
    ''' Numbers the new related entity after the highest number among the others.
    ''' </summary>
    Public Sub AddSequenceNumber(EntityType As String, RelatedEntityType As String, Entity As Object, RelatedEntity As Object)
        Dim Items As IEnumerable(Of ISequence) = DirectCast(GetRelatedEntities(EntityType, RelatedEntityType, Entity), IEnumerable).OfType(Of ISequence)()
        DirectCast(RelatedEntity, ISequence).SetSequence(Items.Where(Function(x) x IsNot RelatedEntity).Select(Function(x) x.GetSequence()).DefaultIfEmpty(0).Max() + 1)
    End Sub

    ''' <summary>
    ''' Numbers the related entities 1, 2, 3... in their present order, e.g. after one was removed.
    ''' </summary>
    Public Sub SetSequenceNumbers(EntityType As String, RelatedEntityType As String, Entity As Object)
        Dim Sequence As Integer = 0
        For Each Item As ISequence In DirectCast(GetRelatedEntities(EntityType, RelatedEntityType, Entity), IEnumerable).OfType(Of ISequence)().OrderBy(Function(x) x.GetSequence()).ToList()
            Sequence += 1
            Item.SetSequence(Sequence)
        Next
    End Sub

    ''' <summary>
    ''' Numbers a new entity of the view's set after the highest number in the set.
    ''' </summary>
    Public Sub SetSequenceNumber(EntityType As String, Entity As Object, DB As Ralvaro.Model.Context)
        Dim DBSet As DbSet = GetDBSet(EntityType, DB)
        DBSet.Load()
        DirectCast(Entity, ISequence).SetSequence(DBSet.Local.OfType(Of ISequence)().Where(Function(x) x IsNot Entity).Select(Function(x) x.GetSequence()).DefaultIfEmpty(0).Max() + 1)
    End Sub

#End Region

#Region "Forms"

    ''' <summary>
    ''' The edit form of a view; Nothing for a view without one.
    ''' </summary>
    Public Function GetNewForm(EntityType As String) As BindingForm
        Select Case EntityType
            Case "bank_account" : Return New Forms.BankAccountForm
            Case "category_param_value" : Return New frmParameterValue
            Case "shop_aukro_account" : Return New Forms.Shop.Aukro.AccountForm
            Case "shop_aukro_deal" : Return New Forms.Shop.Aukro.DealForm
            Case "shop_aukro_item" : Return New Forms.Shop.Aukro.ItemForm
            Case "shop_aukro_item_description" : Return New Forms.Shop.Aukro.ItemDescriptionForm
            Case "shop_aukro_shipment_template_shipment" : Return New Forms.Shop.Aukro.ShipmentUsageForm
            Case "shop_aukro_template" : Return New Forms.Shop.Aukro.TemplateForm
            Case "servis_customer" : Return New Forms.Servis.CustomerForm
            Case "servis_customer_status" : Return New Forms.Servis.CustomerStatusForm
            Case "servis_dealer" : Return New Forms.Servis.DealerForm
            Case "servis_dealer_status" : Return New Forms.Servis.DealerStatusForm
            Case "category" : Return New Forms.CategoryForm
            Case "order_payment" : Return New Forms.Sell.DeliveryForm
            Case "shop_aukro_shipment_template" : Return New Forms.Shop.Aukro.ShipmentTemplateForm
            Case "template_print" : Return New Forms.Template.DocumentTemplateForm
        End Select

        Return Nothing
    End Function

    Public Function GetNewForm(ViewName As String, Entity As Object) As BindingForm
        Return GetNewForm(ViewName)
    End Function

    ''' <summary>
    ''' Edits Entity in the form of its view; the context keeps the edits only on OK.
    ''' </summary>
    Public Sub EditRelatedForm(ViewName As String, Entity As Object, DB As Ralvaro.Platform.Database.Context)
        Dim Form As BindingForm = GetNewForm(ViewName, Entity)

        DB.StoreChanges()
        Form.DataSource = Entity
        Form.Database = DB
        If Form.ShowDialog() = DialogResult.OK Then
            DB.CancelChanges()
        Else
            DB.RevertChanges()
        End If
    End Sub

    ''' <summary>
    ''' Edits the entity related to Entity (the first one, where there are several) in its form.
    ''' </summary>
    Public Sub ShowRelatedForm(EntityType As String, RelatedEntityType As String, Entity As Object, DB As Ralvaro.Platform.Database.Context)
        Dim Related As Object = GetRelatedEntities(EntityType, RelatedEntityType, Entity)

        If TypeOf Related Is IEnumerable Then
            Related = DirectCast(Related, IEnumerable).Cast(Of Object)().FirstOrDefault()
        End If

        If Related IsNot Nothing Then
            EditRelatedForm(RelatedEntityType, Related, DB)
        End If
    End Sub

    ''' <summary>
    ''' Asked when a form is cancelled: True lets it close. Only unsaved changes are asked about.
    ''' </summary>
    Public Function AcceptChanges(DB As Ralvaro.Model.Context) As Boolean
        If DB.IsModified() Then
            Return MessageBox.Show("Provedené změny nebudou uloženy. Přejete si pokračovat?", "Zrušení změn", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
        End If

        Return True
    End Function

    ''' <summary>
    ''' Fills the print button's menu with the enabled document templates of the view; each item
    ''' holds its template in Tag.
    ''' </summary>
    Public Sub FillPrintForms(ViewName As String, PrintButton As ToolStripDropDownItem, DB As Ralvaro.Platform.Database.Context, Handler As EventHandler)
        PrintButton.DropDownItems.Clear()

        For Each Template As Ralvaro.Platform.Database.DocumentTemplate In DB.DocumentTemplate.Where(Function(x) x.Enabled AndAlso x.Scope = ViewName).OrderBy(Function(x) x.Sequence).ToList()
            Dim Item As New ToolStripMenuItem(Template.Title) With {.Tag = Template}
            AddHandler Item.Click, Handler
            PrintButton.DropDownItems.Add(Item)
        Next
    End Sub

#End Region

#Region "Text and files"

    ''' <summary>
    ''' Joins the parts into Czech prose: "1", "1 a 2", "1, 2 a 3".
    ''' </summary>
    Public Function GetIDsString(Parts As IList(Of String)) As String
        If Parts.Count <= 1 Then
            Return String.Join(String.Empty, Parts)
        End If

        Return String.Join(", ", Parts.Take(Parts.Count - 1)) & " a " & Parts.Last()
    End Function

    ''' <summary>
    ''' Offers to save the CSV content under FileName, in UTF-8 or the system code page as the
    ''' setting says.
    ''' </summary>
    Public Sub SaveToCsv(Content As String, FileName As String, DB As Ralvaro.Platform.Database.Context)
        Dim Dialog As New SaveFileDialog With {
            .InitialDirectory = My.Settings.FileDialogPath,
            .Filter = "Soubory CSV|*.csv|All Files|*.*",
            .FileName = FileName
        }

        If Dialog.ShowDialog() = DialogResult.OK Then
            Try
                File.WriteAllText(Dialog.FileName, Content, If(DB.Setting.First().IsUTF8Enabled, System.Text.Encoding.UTF8, System.Text.Encoding.Default))
            Catch ex As Exception
                MessageBox.Show("Do zadaného umístění nelze zapisovat.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            My.Settings.FileDialogPath = Path.GetDirectoryName(Dialog.FileName)
        End If
    End Sub

#End Region

End Module
