' Opens a modal parameter form for one order sell item, with the context's change tracking
' bracketing the dialog. Pending changes are stored before the form opens. Afterwards, OK ends
' with CancelChanges and any other result ends with RevertChanges.
Imports Ralvaro.App.Desktop.Forms

Namespace Controllers.Order

    Friend Class ParameterController

        Private ReadOnly DB As Ralvaro.Platform.Database.Context
        Private ReadOnly ModelMapping As IDictionary(Of Object, Object)

        Public Sub New(DB As Ralvaro.Platform.Database.Context)

            Me.DB = DB
            Me.ModelMapping = New Dictionary(Of Object, Object)

        End Sub

        Public Sub Edit(Model As Ralvaro.Platform.Database.SellItem)

            ' StoreChanges runs before the form is shown. Each branch below then ends with a
            ' matching CancelChanges or RevertChanges call on the same context.
            Me.DB.StoreChanges()

            Using Form As New ParameterForm With {
                .Items = Me.GetParameterList(Model)
            }

            Form.Text = "Parametry položky objednávky"

            If Form.ShowDialog = DialogResult.OK Then

                For Each Entry In Me.ModelMapping

                Next

                Me.DB.CancelChanges()
            Else

                Me.DB.RevertChanges()

            End If
            End Using

        End Sub

        Private Function GetParameterList(Model As Ralvaro.Platform.Database.SellItem) As IList(Of Controls.IViewParameter)

            ' Returns a new empty list on every call, so the form opens with no items whatever the
            ' model holds.
            Return New List(Of Controls.IViewParameter)

        End Function

    End Class

End Namespace
