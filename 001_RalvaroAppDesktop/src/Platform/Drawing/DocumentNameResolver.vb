' Picks the base file name for an exported entity. Invoices take their generated invoice number.
' Anything else takes the template's output title, or its plain title when the output title is
' null or empty.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports Ralvaro.Platform.Database.Factories

Namespace Platform.Drawing
Class DocumentNameResolver

    Function Resolve(ByVal Entity As IExportable, ByVal Template As DocumentTemplate) As String
        Dim Result As String

        If TypeOf Entity Is Invoice Then
            Result = (New InvoiceNumberFactory).Create(DirectCast(Entity, Invoice))
        Else
            If Not String.IsNullOrEmpty(Template.OutputTitle) Then
                Result = Template.OutputTitle
            Else
                Result = Template.Title
            End If
        End If

        Return Result
    End Function

End Class
End Namespace
