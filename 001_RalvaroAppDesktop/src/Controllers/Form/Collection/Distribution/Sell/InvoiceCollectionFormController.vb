' Creates invoices for sells in Source. The constructor keeps the caption and creates an invoice
' handler on the shared context. It wires the handler's refresh and select requests back to this
' form. The add, invoice, proforma and credit toolbar requests all resolve one sell and pass it
' with an invoice type. The tax request is limited to sells that have payments without a tax
' invoice. The credit request instead starts from the invoice already selected.
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Model
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports Context = Ralvaro.Platform.Database.Context

Namespace Controllers.Form.Collection.Distribution.Sell
    Friend Class InvoiceCollectionFormController
        Inherits Distribution.InvoiceCollectionFormController(Of SellBase)

        Protected Overloads Overrides ReadOnly Property Text() As String
            Get
                Return _Text
            End Get
        End Property
        Private ReadOnly _Text As String
        Private ReadOnly CreateController As Ralvaro.App.Desktop.Controllers.Collection.Entity.Sell.InvoiceCreateHandler

#Region "Constructors"
        Public Sub New(Text As String, DB As Context)
            MyBase.New(DB)
            _Text = Text
            CreateController = New Ralvaro.App.Desktop.Controllers.Collection.Entity.Sell.InvoiceCreateHandler(DB)
            AddHandler CreateController.RefreshRequest, AddressOf Me.RefreshView
            AddHandler CreateController.SelectRequest, AddressOf MyBase.SelectEntity
        End Sub
#End Region
#Region "Event handlers"
        ''' <summary>
        ''' The base refresh runs first, so the tax button state is set after the view is rebuilt.
        ''' </summary>
        Protected Overrides Sub RefreshView()
            MyBase.RefreshView()

            ' The button is enabled when at least one sell has payments without a tax invoice. An
            ' empty Source leaves it disabled.
            ToolBar.AddTaxButton.Enabled = Source.Any(Function(x) SellHelper.HasPaymentsWithoutTaxInvoice(x))
        End Sub

        Protected Overrides Sub ToolBar_AddRequest(sender As Object, e As EventArgs)
            CreateInvoice()
        End Sub

        Protected Overrides Sub ToolBar_AddInvoiceRequest(sender As Object, e As EventArgs)
            CreateInvoice(InvoiceType.Invoice)
        End Sub

        Protected Overrides Sub ToolBar_AddProformaRequest(sender As Object, e As EventArgs)
            CreateInvoice(InvoiceType.Proforma)
        End Sub

        Protected Overrides Sub ToolBar_AddTaxRequest(sender As Object, e As EventArgs)
            ' Only qualifying sells are offered, so if just one qualifies it is used directly.
            Dim Sell As Ralvaro.Platform.Database.Sell = ResolveSell(Source.Where(Function(x) SellHelper.HasPaymentsWithoutTaxInvoice(x)))
            If Sell IsNot Nothing Then
                CreateController.CreateTaxInvoiceWithCollection(Collection, Sell)
            End If
        End Sub

        Protected Overrides Sub ToolBar_AddCreditRequest(sender As Object, e As EventArgs)
            CreateInvoice(InvoiceType.Credit)
        End Sub

        Protected Overrides Sub ToolBar_CreditRequest(sender As Object, e As EventArgs)
            ' A credit note here is based on the selected invoice rather than on a sell. With no
            ' selection, nothing happens.
            Dim Invoice = GetSelectedEntity()
            If Invoice IsNot Nothing Then
                CreateController.CreateWithCollection(Collection, Invoice, InvoiceType.Credit)
            End If
        End Sub
#End Region
#Region "Declarations"
        ''' <summary>
        ''' The parameter named Collection hides the form's Collection inside this method, so here
        ''' it means the candidate sells.
        ''' </summary>
        Private Function ResolveSell(Collection As IEnumerable(Of SellBase)) As Ralvaro.Platform.Database.Sell
            ' One candidate is returned without asking the user.
            If Collection.Count = 1 Then
                Return Collection.First()
            End If

            ' Several candidates open a sell dialog limited to their Ids, for example 10 and 11
            ' give "Id IN (10,11)".
            Return New Ralvaro.App.Desktop.Forms.SelectForm("sell", DB, New Constraint(String.Format("Id IN ({0})", String.Join(",", Collection.Select(Function(x) x.Id))))).GetSelectedEntity(Of Ralvaro.Platform.Database.Sell)()
        End Function

        Private Sub CreateInvoice()
            Dim Sell As Ralvaro.Platform.Database.Sell = ResolveSell(Source)
            ' Single needs exactly one distinct type among enabled prefixes. For example, Invoice
            ' and Invoice give Invoice, while Invoice and Proforma throw. This runs after
            ' the order is chosen.
            Dim Type As InvoiceType = DB.InvoicePrefix.Where(Function(x) x.Enabled).Select(Function(x) x.Type).Distinct().Single()
            ' The invoice type was already computed above, so a failing Single throws even when no
            ' sell was chosen.
            If Sell IsNot Nothing Then
                CreateController.CreateWithCollection(Collection, Sell, Type)
            End If
        End Sub

        ''' <summary>
        ''' Used when the toolbar names the invoice type, so the enabled prefixes are not consulted.
        ''' </summary>
        Private Sub CreateInvoice(Type As InvoiceType)
            Dim Sell As Ralvaro.Platform.Database.Sell = ResolveSell(Source)
            If Sell IsNot Nothing Then
                CreateController.CreateWithCollection(Collection, Sell, Type)
            End If
        End Sub
#End Region
    End Class
End Namespace
