' Sends template emails through SellMailHandler, either to one given recipient or to every entity
' in a list at its "email" attribute. The list overload reuses one handler, so SMTP settings load
' once, and it returns the entities whose send threw.
Namespace Platform.Messaging
    Friend Class EmailHelper
        Public Shared Sub SendByTemplate(Recipient As String, Entity As Model.IExportable, Template As Model.TemplateEmail, DB As Model.Context)
            Using Handler As New SellMailHandler(DirectCast(DB, Global.Ralvaro.Platform.Database.Context))
                Handler.Execute(Recipient, Entity, Template)
            End Using
        End Sub
        Public Shared Function SendByTemplate(Template As Model.TemplateEmail, Source As List(Of Model.IExportable), DB As Model.Context) As List(Of Model.IExportable)
            Dim Failed As New List(Of Model.IExportable)
            ' The cast sits outside the per-entity Try, so a wrong context type throws instead of
            ' marking entities as failed.
            Using Handler As New SellMailHandler(DirectCast(DB, Global.Ralvaro.Platform.Database.Context))
                For Each Entity As Model.IExportable In Source
                    Try
                        Handler.Execute(Entity.GetAttribute("email"), Entity, Template)
                    Catch ex As Exception
                        Failed.Add(Entity)
                    End Try
                Next
            End Using
            Return Failed
        End Function
    End Class
End Namespace
