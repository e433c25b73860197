' Opens the parameter dialog for a buy item and brackets it with the database context's change
' tracking. StoreChanges runs before the dialog opens, and any result other than OK ends in
' RevertChanges.
Namespace Controllers.Buy

    Friend Class ParameterController

        ''' <summary>
        ''' The context is passed in rather than created here, so StoreChanges and RevertChanges act
        ''' on the caller's pending edits.
        ''' </summary>
        Private ReadOnly DB As Ralvaro.Platform.Database.Context
        Private ReadOnly ModelMapping As IDictionary(Of Object, Object)

        Public Sub New(DB As Ralvaro.Platform.Database.Context)
            Me.DB = DB
            ModelMapping = New Dictionary(Of Object, Object)
        End Sub

        Public Sub Edit(Model As Ralvaro.Platform.Database.BuyItem)
            DB.StoreChanges()
            Using Form As New Forms.ParameterForm With {
                .Items = GetParameterList(Model)
            }
            Form.Text = "Parametry položky nákupu"
            If Form.ShowDialog = DialogResult.OK Then
                For Each Pair In ModelMapping
                Next
                DB.CancelChanges()
            Else
                ' Closing the window from its title bar also gives Cancel, so it reverts as well.
                DB.RevertChanges()
            End If
            End Using
        End Sub

        Private Function GetParameterList(Model As Ralvaro.Platform.Database.BuyItem) As IList(Of Controls.IViewParameter)
            Dim List As IList(Of Controls.IViewParameter) = New List(Of Controls.IViewParameter)
            Return List
        End Function

    End Class

End Namespace
