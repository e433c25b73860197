' Drives printing of entities with a template. Templates below version 2 go to the legacy printer.
' Newer ones may first ask for a date range, which is stored in a parameter dictionary handed to
' both the text resolver and PrintingHandler. A print dialog preset with the template's copies and
' collation comes next. One exact template title swaps the entities for a product report built
' from those dates.
Imports Ralvaro.Model
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Models
Imports Ralvaro.Platform.Text.Resolve.Values
Imports System.Drawing.Printing
Imports Context = Ralvaro.Platform.Database.Context

Namespace Platform.Drawing
Class PrintingController

    Private ReadOnly DB As Context
    Private ReadOnly PrintingHandler As PrintingHandler
    Private ReadOnly Parameters As IDictionary(Of String, IValue)
    Private ReadOnly TextResolver As Ralvaro.Platform.Text.TextResolver

    Sub New(ByVal DB As Context)
        Me.DB = DB
        Me.Parameters = New Dictionary(Of String, IValue)
        Me.TextResolver = New Ralvaro.Platform.Text.TextResolver(DB, Me.Parameters)
        Me.PrintingHandler = New PrintingHandler(Parameters, DB)
    End Sub

    Sub Execute(ByVal Entity As IExportable, ByVal Template As DocumentTemplate)
        Execute({Entity}, Template)
    End Sub

    Sub Execute(ByVal Entities As IEnumerable(Of IExportable), ByVal Template As DocumentTemplate)

        If Template.Version < 2 Then
            Legacy.LegacyPrintController.Print(Entities, Template, DB)
            Exit Sub
        End If

        If Template.HasDateRange Then
            ' Defaults to the whole previous month, from its first day to the day before the first
            ' of this month. Any day in month M gives day 1 through the last day of M−1, and in
            ' January the range covers the previous December.
            Dim View As New Ralvaro.App.Desktop.Forms.DateRangeSelectForm With {.ViewModel = New ViewModels.DateRangeViewModel With {.FromDate = New Date(Date.Today.Year, Date.Today.Month, 1).AddMonths(-1), .ToDate = New Date(Date.Today.Year, Date.Today.Month, 1).AddDays(-1)}}

            If View.ShowDialog() = DialogResult.OK Then
                Parameters.Add("fromDate", New DateValue(View.ViewModel.FromDate))
                Parameters.Add("toDate", New DateValue(View.ViewModel.ToDate))

            Else
                ' Cancelling the date dialog cancels the whole print.
                Exit Sub
            End If
        End If

        If Template.Title = "Skladové pohyby" Then
            ' The report reads fromDate and toDate from Parameters, so this template must also
            ' have a date range.
            Entities = New List(Of IExportable) From {GetProductReport(Parameters, DB)}
        End If

        Dim Document As New PrintDocument
        Dim Dialog As New PrintDialog With {.Document = Document}
        Dialog.PrinterSettings.Copies = Template.Copies
        Dialog.PrinterSettings.Collate = Template.Collated

        If Dialog.ShowDialog = DialogResult.OK Then
            Document.PrinterSettings = Dialog.PrinterSettings
            Document.DefaultPageSettings = Dialog.PrinterSettings.DefaultPageSettings
            ' The job name comes from the first entity only, so Entities must not be empty.
            Document.DocumentName = GetDocumentName(Entities.First(), Template)

            PrintingHandler.Execute(Document, Entities, Template)
        End If
    End Sub

    Private Function GetDocumentName(ByVal Entity As IExportable, ByVal Template As DocumentTemplate) As String
        Dim Result As String

        ' VB string equality treats Nothing as equal to String.Empty, so a missing output title
        ' also falls back to the trimmed title.
        If Template.OutputTitle = String.Empty Then
            Result = Template.Title.Trim()
        Else
            Result = TextResolver.Resolve(Template.OutputTitle, Entity)
        End If

        Return Result
    End Function

    Private Function GetProductReport(ByVal Parameters As IDictionary(Of String, IValue), ByVal DB As Context) As ProductReportModel
        Dim FromDate As New MySql.Data.MySqlClient.MySqlParameter("@FromDate", DirectCast(Parameters("fromDate"), DateValue).Value)
        Dim ToDate As New MySql.Data.MySqlClient.MySqlParameter("@ToDate", DirectCast(Parameters("toDate"), DateValue).Value)
        Dim Entries = DB.Database.SqlQuery(Of ProductReportEntryModel)("CALL proc_get_product_report(@FromDate, @ToDate)", FromDate, ToDate).ToList()

        ' Each row's Id loads its Product. The bracketed expressions use the same fromDate and
        ' toDate keys held in Parameters, giving start and end quantity and value per product.
        For Each Entry In Entries
            Entry.Product = DB.Product.Find(Entry.Id)
            Entry.QuantityStart = TextResolver.Resolve("[quantity(@fromDate)]", Entry.Product)
            Entry.QuantityEnd = TextResolver.Resolve("[quantity(@toDate)]", Entry.Product)
            Entry.ValueStart = TextResolver.Resolve("[value(@fromDate)]", Entry.Product)
            Entry.ValueEnd = TextResolver.Resolve("[value(@toDate)]", Entry.Product)
        Next

        Return New ProductReportModel With {.Entries = Entries}
    End Function

End Class
End Namespace
