' Runs a batch of sell actions, each paired with the sells it applies to, then prints what they
' produced and reports mail errors. If any action carries an invoice template, one print dialog is
' shown before the actions run, so a single printer choice serves the whole batch. The actions run
' through a task runner. Their print requests then go one by one through a shared PrintDocument.
Imports Ralvaro.App.Desktop.Platform.Drawing
Imports Ralvaro.Model
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Context = Ralvaro.Platform.Database.Context

Namespace Platform.Automation
Class SellActionCommandHandler

    Private ReadOnly DB As Context
    Private ReadOnly ActionHandler As SellActionCollectionCommandHandler
    Private ReadOnly PrintingHandler As PrintingHandler

    Sub New(ByVal DB As Context)
        Me.DB = DB
        Me.ActionHandler = New SellActionCollectionCommandHandler(DB)
        Me.PrintingHandler = New PrintingHandler(DB)
    End Sub

    Sub Execute(ByVal Command As Dictionary(Of SellAction, IEnumerable(Of Sell)))
        Dim Document As New PrintDocument
        Dim CanPrint As Boolean = True

        ' The dialog is shown before the actions run. Cancelling it only turns printing off; the
        ' actions still execute.
        If Command.Keys.Any(Function(x) (x.PrintInvoiceTemplateId.HasValue OrElse x.PrintInvoiceCashPaymentTemplateId.HasValue)) Then
            Dim Dialog As New PrintDialog With {.Document = Document}

            If Dialog.ShowDialog = DialogResult.OK Then
                Document.PrinterSettings = Dialog.PrinterSettings
                Document.DefaultPageSettings = Dialog.PrinterSettings.DefaultPageSettings
            Else
                CanPrint = False
            End If
        End If

        ' The result can be Nothing, and both checks below guard against that before either
        ' collection is read.
        Dim Collection = WinFormToolkit.TaskRunner.Execute("Automatizace objednávek", Function() ActionHandler.Execute(Command))

        If CanPrint AndAlso Collection IsNot Nothing AndAlso Collection.PrintRequestCollection.Any Then

            For Each Item In Collection.PrintRequestCollection
                ' Each request prints Item1 as a one-entity list with Item2 as its template, and
                ' every request reuses the printer settings picked above.
                PrintingHandler.Execute(Document, {Item.Item1}, Item.Item2)
            Next
        End If

        If Collection IsNot Nothing _
                AndAlso Collection.ErrorCollection.Any Then ShowErrorMessage(Collection.ErrorCollection)
    End Sub

    Private Sub ShowErrorMessage(ByVal Result As IDictionary(Of Sell, IList(Of SellActionErrorType)))
        ' Only SendMail errors produce a line in the warning; other error types are not listed.
        Dim ErrorRows = Result.Where(Function(x) x.Value.Any(Function(y) y = SellActionErrorType.SendMail)).Select(Function(x) x.Key)

        MessageBox.Show(String.Join(vbCrLf, ErrorRows.Select(Function(x) $"Objednávka ID {x.Id}: Chyba při odesílání emailu.")), "Varování", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

End Class
End Namespace
