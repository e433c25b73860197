' Turns entities into composed documents and prints all their pages in one print job. Execute
' composes every document, queues the pages in order, then starts the PrintDocument. The PrintPage
' handler dequeues and draws one page per event and asks for another while pages remain. The text
' and collection resolvers share one parameter dictionary.
Imports Ralvaro.Model
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Drawing
Imports System.Drawing.Printing
Imports Context = Ralvaro.Platform.Database.Context

Namespace Platform.Drawing
Class PrintingHandler

    ''' <summary>
    ''' Filled by Execute and drained by PrintPage, so pages keep their composition order across
    ''' documents.
    ''' </summary>
    Private ReadOnly PageQueue As New Queue(Of Page)
    Private ReadOnly TextResolver As Ralvaro.Platform.Text.TextResolver
    Private ReadOnly Composer As DocumentComposer

    Private WithEvents PrintDocument As PrintDocument

    Public Sub New(ByVal DB As Context)
        ' Starts with an empty parameter dictionary when the caller has none to share.
        Me.New(New Dictionary(Of String, IValue), DB)
    End Sub

    Public Sub New(ByVal Parameters As IDictionary(Of String, IValue), ByVal DB As Context)
        Me.TextResolver = New Ralvaro.Platform.Text.TextResolver(DB, Parameters)
        Me.Composer = New DocumentComposer(DB, New Ralvaro.Platform.Text.Resolve.CollectionResolver(DB, Parameters), TextResolver)
    End Sub

    Public Sub Execute(ByVal PrintDocument As PrintDocument, ByVal EntityCollection As IEnumerable(Of IExportable), ByVal Template As DocumentTemplate)
        Me.PrintDocument = PrintDocument
        ' For a non-collection template this is a lazy Select, so composition happens while the
        ' loop below enumerates it, before Print starts.
        Dim DocumentCollection = CreateDocumentList(EntityCollection, Template)

        For Each Item In DocumentCollection

            For Each Page In Item.PageList
                PageQueue.Enqueue(Page)
            Next

        Next

        ' Print keeps raising PrintPage until HasMorePages comes back False.
        PrintDocument.Print()
    End Sub

    Private Function CreateDocumentList(ByVal entityCollection As IEnumerable(Of IExportable), ByVal Template As DocumentTemplate) As IEnumerable(Of Document)

        If Template.IsCollection Then
            ' A collection template yields one document for all entities wrapped in a single
            ' model; otherwise each entity gets its own document.
            Return {Composer.Compose(Template.Content, New Ralvaro.Platform.Models.EntityCollectionModel(entityCollection))}
        Else
            Return entityCollection.Select(Function(x) Composer.Compose(Template.Content, x))
        End If
    End Function

    Private Sub PrintDocument_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim Page = PageQueue.Dequeue()
        PrintGraphics.Prepare(e.Graphics)

        ' Drawing order is images, rectangles, lines, then text, so each later layer sits on top
        ' of the earlier ones.
        For Each Item In Page.Image
            PrintImage(e, Item)
        Next

        For Each Item In Page.Rectangle
            PrintRectangle(e, Item)
        Next

        For Each Item In Page.Line
            PrintLine(e, Item)
        Next

        For Each Item In Page.Text
            PrintText(e, Item)
        Next

        e.HasMorePages = PageQueue.Any
    End Sub

    Private Shared Sub PrintImage(ByVal e As PrintPageEventArgs, ByVal Item As Ralvaro.Platform.Drawing.Image)
        e.Graphics.DrawImage(Item.Value, New System.Drawing.Rectangle(Item.Position, Item.Size))
    End Sub

    Private Shared Sub PrintLine(ByVal e As PrintPageEventArgs, ByVal Item As Ralvaro.Platform.Drawing.Line)
        Using Pen = New Pen(Brushes.Black, Item.Width)
            e.Graphics.DrawLine(Pen, Item.Start, Item.End)
        End Using
    End Sub

    Private Shared Sub PrintRectangle(ByVal e As PrintPageEventArgs, ByVal Item As Ralvaro.Platform.Drawing.Rectangle)
        Using Pen = New Pen(Brushes.Black, Item.BorderWidth)
            e.Graphics.DrawRectangle(Pen, Item.Position.X, Item.Position.Y, Item.Size.Width, Item.Size.Height)
        End Using
    End Sub

    Private Shared Sub PrintText(ByVal e As PrintPageEventArgs, ByVal Item As Ralvaro.Platform.Drawing.Text)
        Dim Format As New StringFormat(StringFormatFlags.NoWrap) With {.Alignment = Item.Alignment}
        Dim Area As SizeF

        ' Right alignment or a set width draws into a box that is Width wide and as tall as the
        ' measured text, so the alignment applies inside that box, and NoWrap stops the text from
        ' wrapping at its edge. Otherwise the text simply starts at its position.
        If Item.Alignment = StringAlignment.Far OrElse Item.Width > 0 Then
            Area = e.Graphics.MeasureString(Item.Value, Item.Font, Item.Width, Format)
            Dim Rectangle = New RectangleF(Item.Position, New SizeF(Item.Width, Area.Height))
            e.Graphics.DrawString(Item.Value, Item.Font, Brushes.Black, Rectangle, Format)
        Else
            e.Graphics.DrawString(Item.Value, Item.Font, Brushes.Black, Item.Position)
        End If

    End Sub

End Class
End Namespace
