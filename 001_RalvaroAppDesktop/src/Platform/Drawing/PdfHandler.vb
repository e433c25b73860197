' Saves entities as PDF files built from a document template. A single entity goes through a
' save-file dialog prefilled with its resolved name. Several entities go into one chosen folder,
' each under its own resolved name. Documents are composed only after the user picks a location,
' and IO write failures are retried or given up at the user's choice.
Imports Ralvaro.Model
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Drawing
Imports Ralvaro.Platform.Text.Resolve
Imports PdfSharp.Pdf
Imports System.IO
Imports System.Windows.Forms
Imports Context = Ralvaro.Platform.Database.Context

Namespace Platform.Drawing
Class PdfHandler

    Private ReadOnly DB As Context
    Private ReadOnly DocumentComposer As PdfDocumentComposer
    Private ReadOnly DocumentNameResolver As DocumentNameResolver

    Public Sub New(ByVal DB As Context)
        Me.DB = DB
        DocumentComposer = New PdfDocumentComposer(DB, New CollectionResolver(DB), New Ralvaro.Platform.Text.TextResolver(DB))
        DocumentNameResolver = New DocumentNameResolver()
    End Sub

    Public Sub Execute(ByVal Entity As IExportable, ByVal Template As DocumentTemplate)
        Dim FilePath = WinFormToolkit.Helper.SaveFile(New WinFormToolkit.FileDialogQuery With {.FileName = $"{DocumentNameResolver.Resolve(Entity, Template)}.pdf", .Type = WinFormToolkit.FileType.Pdf})

        ' Nothing means the save dialog was cancelled, so nothing is composed or written.
        If FilePath IsNot Nothing Then
            Dim Document = DocumentComposer.Compose(Entity, Template)

            ' Loops until the save succeeds or the user picks Cancel. Only IOException is caught
            ' here; other exceptions propagate.
            Do
                Try
                    Document.Save(FilePath)
                    Exit Do
                Catch ex As IOException
                    If MessageBox.Show("Ralvaro nemůže zapsat PDF dokument do zadaného umístění. Zkontrolujte prosím, že máte oprávění k zápisu do cílové složky a že cílový soubor není otevřen v jiném programu.", "Chyba", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) = DialogResult.Cancel Then Exit Do
                End Try
            Loop
        End If
    End Sub

    Public Sub Execute(ByVal Entities As IEnumerable(Of IExportable), ByVal Template As DocumentTemplate)
        ' A lone entity takes the save-file path, so the user gets a file name prompt instead of a
        ' folder prompt.
        If Entities.Count = 1 Then
            Execute(Entities.First(), Template)
            Exit Sub
        End If

        Const ErrorMessage = "Ralvaro nemůže zapsat soubor {0} do zadaného umístění. Zkontrolujte prosím, zda máte oprávění k zápisu do cílové složky a zda cílový soubor není otevřen v jiném programu."
        ' Nothing from the folder picker cancels the whole batch.
        Dim TargetFolder = WinFormToolkit.Helper.SelectFolder()

        If TargetFolder IsNot Nothing Then

            For Each Entity As IExportable In Entities
                Dim Document = DocumentComposer.Compose(Entity, Template)
                Dim DocumentName = $"{DocumentNameResolver.Resolve(Entity, Template)}.pdf"
                Dim Path = System.IO.Path.Combine(TargetFolder, DocumentName)

                Do
                    Try
                        Document.Save(Path)
                        Exit Do
                    Catch ex As IOException
                        ' Retry repeats this save, Ignore skips this file and moves to the next
                        ' entity, and Abort returns, leaving the remaining entities unwritten.
                        Select Case MessageBox.Show(String.Format(ErrorMessage, DocumentName), "Chyba", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Error)
                            Case DialogResult.Abort
                                Return
                            Case DialogResult.Ignore
                                Exit Do
                        End Select
                    End Try
                Loop
            Next

        End If
    End Sub

End Class
End Namespace
