' Supplies the data behind a selector dialog: each subclass names the dialog title, the item
' property to display, a settings key, and the query that produces the items. The abstract base
' holds the shared database context and caches the last list it returned. Callers construct a
' subclass with a context and call GetEntries. GetEntries runs GetResult, and on every call after
' the first it also reloads each returned entity, so database changes made since the first load
' are shown. Most subclasses read one entity set, sorted by title or sequence; the Czech Post one
' builds a fixed in-memory list; the document-template ones filter enabled templates by a scope
' string and derive from TemplatePrintSpecification instead.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports System.Data.Entity
Imports System.Linq.Expressions
Namespace Forms.Select

    ''' <summary>
    ''' Nadpis speciace na data vybirace v Newtonu
    ''' </summary>
    Friend MustInherit Class Specification
        ''' <summary>
        ''' Shared context that every GetResult override queries through; it is set once in the
        ''' constructor and never replaced.
        ''' </summary>
        Protected _DB As Ralvaro.Platform.Database.Context
        ''' <summary>
        ''' Cache of the last list returned by GetEntries. Nothing means GetEntries has not run yet,
        ''' and only that check decides whether the reload pass happens.
        ''' </summary>
        Private Entities As IList
        Public MustOverride ReadOnly Property Title As String
        ''' <summary>
        ''' Name of the item property the selector shows for each entry, for example "Name" for bank
        ''' accounts or "Item2" for the Czech Post tuples.
        ''' </summary>
        Public MustOverride ReadOnly Property Display As String
        ''' <summary>
        ''' Fixed key string per subclass; the values are not unique, since both shop specifications
        ''' return "shop_aukro".
        ''' </summary>
        Public MustOverride ReadOnly Property Setting As String
        ''' <summary>
        ''' Must build a new list on each call, because GetEntries replaces its cache with whatever
        ''' this returns.
        ''' </summary>
        Public MustOverride Function GetResult() As IList


        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            _DB = DB
        End Sub

        ''' <summary>
        ''' Zjistí vyhovující data z DB
        ''' </summary>
        ''' <returns>IList vhodný pro napojení do Newton Selector</returns>
        Public Function GetEntries() As IList
            ' The first call only queries; nothing is tracked yet, so there is nothing stale to
            ' refresh.
            If (IsNothing(Entities)) Then
                Entities = GetResult()
            Else
                ' Later calls query again and then refresh each entity. Entity Framework returns
                ' instances the context already tracks with their in-memory values, so without the
                ' reload, changes saved elsewhere would not appear.
                Entities = GetResult()
                For Each Entity As Object In Entities
                    ' Reload overwrites the entity with current database values and discards any
                    ' unsaved edits to it in this context.
                    _DB.Entry(Entity).Reload()
                Next
            End If
            Return Entities
        End Function
    End Class

    ''' <summary>
    ''' Vybirak bankovniho uctu
    ''' </summary>
    Friend Class BankAccountSpecification
        Inherits Specification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides ReadOnly Property Title As String
            Get
                Return "Výběr bankovního účtu"
            End Get
        End Property
        Public Overrides ReadOnly Property Display As String
            Get
                Return "Name"
            End Get
        End Property
        Public Overrides ReadOnly Property Setting As String
            Get
                Return "payment"
            End Get
        End Property

        Public Overrides Function GetResult() As IList
            ' Saves the lazy-loading flag, turns it off for the load, and restores it afterwards,
            ' so the caller's context setting is unchanged once the method returns.
            Dim temp = _DB.Configuration.LazyLoadingEnabled
            _DB.Configuration.LazyLoadingEnabled = False
            ' Load pulls every bank account into the context; ToList then materialises them as a
            ' list with no ordering applied.
            _DB.BankAccount.Load()
            Dim data = _DB.BankAccount.ToList()
            _DB.Configuration.LazyLoadingEnabled = temp
            Return data
        End Function

    End Class

    ''' <summary>
    ''' Kategorie zboží
    ''' </summary>
    Friend Class CategorySpecification
        Inherits Specification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub

        Public Overrides ReadOnly Property Title As String
            Get
                Return "Výběr kategorie zboží"
            End Get
        End Property
        Public Overrides ReadOnly Property Display As String
            Get
                Return "Title"
            End Get
        End Property
        Public Overrides ReadOnly Property Setting As String
            Get
                Return "product"
            End Get
        End Property

        Public Overrides Function GetResult() As IList
            ' Categories are sorted alphabetically by Title, so the selector shows them in name
            ' order.
            Return _DB.Category.OrderBy(Function(x) x.Title).ToList
        End Function
    End Class

    ''' <summary>
    ''' Vybirak schema pro import XML z kategorií
    ''' </summary>
    Friend Class ShopXmlAccountSpecification
        Inherits Specification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides ReadOnly Property Title As String
            Get
                Return "Výběr schéma importu"
            End Get
        End Property
        Public Overrides ReadOnly Property Display As String
            Get
                Return "Title"
            End Get
        End Property
        Public Overrides ReadOnly Property Setting As String
            Get
                Return "shop_aukro"
            End Get
        End Property

        Public Overrides Function GetResult() As IList
            ' Import schemas come from the IntegrationXml set, also sorted by Title.
            Return _DB.IntegrationXml.OrderBy(Function(x) x.Title).ToList
        End Function

    End Class

    ''' <summary>
    '''  Vyberák Šablony pro Aukro.cz
    ''' </summary>
    Friend Class ShopAukroTemplateSpecification
        Inherits Specification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides ReadOnly Property Title As String
            Get
                Return "Výběr šablony nabídky pro Aukro.cz"
            End Get
        End Property
        Public Overrides ReadOnly Property Display As String
            Get
                Return "Title"
            End Get
        End Property
        Public Overrides ReadOnly Property Setting As String
            Get
                Return "shop_aukro"
            End Get
        End Property

        Public Overrides Function GetResult() As IList
            ' Offer templates are sorted by Title like the other shop lists.
            Return _DB.IntegrationAukroTemplate.OrderBy(Function(x) x.Title).ToList
        End Function

    End Class

    ''' <summary>
    '''  Vyberák Šablony emailu
    ''' </summary>
    Friend Class TemplateEmailSpecification
        Inherits Specification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides ReadOnly Property Title As String
            Get
                Return "Výběr šablony emailu"
            End Get
        End Property
        Public Overrides ReadOnly Property Display As String
            Get
                Return "Title"
            End Get
        End Property
        Public Overrides ReadOnly Property Setting As String
            Get
                Return "email"
            End Get
        End Property

        Public Overrides Function GetResult() As IList
            ' Email templates are ordered by their Sequence value rather than by name, so the
            ' stored order decides their position.
            Return _DB.TemplateEmail.OrderBy(Function(x) x.Sequence).ToList
        End Function
    End Class

    Friend Class ParcelExportCzechPostSpecification
        Inherits Specification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides ReadOnly Property Title As String
            Get
                Return "Výběr šablony pro Českou Poštu"
            End Get
        End Property
        ''' <summary>
        ''' Item2 is the Czech label in each tuple, while Item1 carries the enum value the caller
        ''' gets back when an entry is chosen.
        ''' </summary>
        Public Overrides ReadOnly Property Display As String
            Get
                Return "Item2"
            End Get
        End Property
        Public Overrides ReadOnly Property Setting As String
            Get
                Return "parcel"
            End Get
        End Property

        Public Overrides Function GetResult() As IList
            ' Builds four fixed entries without touching the database; the selector shows them in
            ' the order they are added here.
            Dim Result As New List(Of Tuple(Of Tasks.Export.Parcel.CzechPost.EntryType, String))
            Result.Add(New Tuple(Of Tasks.Export.Parcel.CzechPost.EntryType, String)(Tasks.Export.Parcel.CzechPost.EntryType.RegisteredLetter, "Doporučená zásilka"))
            Result.Add(New Tuple(Of Tasks.Export.Parcel.CzechPost.EntryType, String)(Tasks.Export.Parcel.CzechPost.EntryType.Standard, "Do Ruky/Na Poštu"))
            Result.Add(New Tuple(Of Tasks.Export.Parcel.CzechPost.EntryType, String)(Tasks.Export.Parcel.CzechPost.EntryType.Above30kg, "Nad 30 kg"))
            Result.Add(New Tuple(Of Tasks.Export.Parcel.CzechPost.EntryType, String)(Tasks.Export.Parcel.CzechPost.EntryType.Above50kg, "Nad 50 kg"))
            Return Result
        End Function
    End Class

    Friend Class SellDocumentTemplateSpecification
        Inherits TemplatePrintSpecification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides Function GetResult() As IList
            ' Keeps only enabled templates whose Scope equals exactly "sell"; the query runs in
            ' the database, and title, display and setting come from the parent template class.
            Return _DB.DocumentTemplate.Where(Function(x) x.Enabled = True And x.Scope = "sell").ToList
        End Function

    End Class

    Friend Class ServisCustomerBulkDocumentTemplateSpecification
        Inherits TemplatePrintSpecification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides Function GetResult() As IList
            ' Same filter as the other template specifications, but limited to the
            ' "servis_customer_bulk" scope.
            Return _DB.DocumentTemplate.Where(Function(x) x.Enabled = True And x.Scope = "servis_customer_bulk").ToList
        End Function

    End Class

    Friend Class ServisCustomerDocumentTemplateSpecification
        Inherits TemplatePrintSpecification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides Function GetResult() As IList
            ' Single-document customer scope; the bulk variant above uses the separate "_bulk"
            ' scope value.
            Return _DB.DocumentTemplate.Where(Function(x) x.Enabled = True And x.Scope = "servis_customer").ToList
        End Function

    End Class

    Friend Class ServisDealerBulkDocumentTemplateSpecification
        Inherits TemplatePrintSpecification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides Function GetResult() As IList
            ' Dealer bulk scope, filtered and materialised the same way as the customer ones.
            Return _DB.DocumentTemplate.Where(Function(x) x.Enabled = True And x.Scope = "servis_dealer_bulk").ToList
        End Function

    End Class

    Friend Class ServisDealerDocumentTemplateSpecification
        Inherits TemplatePrintSpecification
        Public Sub New(DB As Model.Context)
            MyBase.New(DB)
        End Sub
        Public Overrides Function GetResult() As IList
            ' Single-document dealer scope; a template stored with any other scope string, or
            ' disabled, is not listed.
            Return _DB.DocumentTemplate.Where(Function(x) x.Enabled = True And x.Scope = "servis_dealer").ToList
        End Function

    End Class


End Namespace
