' Base class for editing one primary entity in its own form over a RalvaroContext that each
' instance creates and disposes. Show or ShowDialog loads the entity by key, asks the subclass for
' a form controller and opens it. Closing the form leads to FormController_FormClosed. On OK it
' runs the BeforeSave, Save and AfterSave hooks; on any other result it calls AfterCancel. After a
' successful save, RefreshRequest and SelectRequest are raised. ModificationCompleted is raised
' whenever a shown edit ends, so the owner can release this controller.
Imports Ralvaro.Platform
Imports Ralvaro.Platform.Database

Namespace Controllers

    Friend MustInherit Class PrimaryEntityModifyController(Of TModel As Class)

        Implements IDisposable

        Public Event ModificationCompleted(PrimaryKey As Object())
        Public Event RefreshRequest()
        Public Event SelectRequest(PrimaryKey As Object())

        ''' <summary>
        ''' Assigned only when Show or ShowDialog finds an entity, so Focus needs one of those to
        ''' have succeeded first.
        ''' </summary>
        Private Property Controller As IPrimaryEntityFormController(Of TModel)
        Private Property Model As TModel
        Private ReadOnly DB As Ralvaro.Platform.Database.Context

        Protected MustOverride Function ResolveFormController(DB As Ralvaro.Platform.Database.Context) As IPrimaryEntityFormController(Of TModel)

        Public Sub New()

            ' Each instance owns its own context, and Dispose releases it.
            Me.DB = New RalvaroContext

        End Sub

        Public Sub Focus()

            Me.Controller.Focus()

        End Sub

        Public Sub Show(PrimaryKey As Object())

            ' A null key shows an error and yields Nothing, and a key with no matching row also
            ' yields Nothing. In both cases no form opens and no event is raised.
            Me.Model = Me.GetSelectedEntity(PrimaryKey)

            If Not Me.Model Is Nothing Then

                Me.Controller = Me.ResolveFormController(Me.DB)
                AddHandler Me.Controller.FormClosed, AddressOf Me.FormController_FormClosed
                Me.Controller.Show(Me.Model)

            End If

        End Sub

        Public Sub ShowDialog(PrimaryKey As Object())

            Me.Model = Me.GetSelectedEntity(PrimaryKey)

            If Not Me.Model Is Nothing Then

                Me.Controller = Me.ResolveFormController(Me.DB)
                AddHandler Me.Controller.FormClosed, AddressOf Me.FormController_FormClosed

                Dim Result = Me.Controller.ShowDialog(Me.Model)
                ' The modal result goes through the same close handling that Show reaches through
                ' the FormClosed event.
                Me.FormController_FormClosed(Result)

            End If

        End Sub

        ''' <summary>
        ''' The default cancel and save hooks discard or commit pending invoice-number changes on
        ''' this context. Overrides lose this unless they call the base.
        ''' </summary>
        Protected Overridable Sub AfterCancel(Entity As TModel, DB As Ralvaro.Platform.Database.Context)

            Ralvaro.Platform.InvoiceNumberHelper.DiscardChanges(DB)

        End Sub

        Protected Overridable Sub AfterSave(Entity As TModel, DB As Ralvaro.Platform.Database.Context)

            Ralvaro.Platform.InvoiceNumberHelper.SaveChanges(DB)

        End Sub

        Protected Overridable Sub BeforeSave(Entity As TModel, DB As Ralvaro.Platform.Database.Context)

        End Sub

        ''' <summary>
        ''' The default save is one SaveChanges call. BeforeSave is empty by default and runs before
        ''' it.
        ''' </summary>
        Protected Overridable Sub Save(Entity As TModel, DB As Ralvaro.Platform.Database.Context)

            DB.SaveChanges()

        End Sub

        Private Function GetSelectedEntity(PrimaryKey As Object()) As TModel

            If Not PrimaryKey Is Nothing Then

                ' Find takes the key values in key order and returns Nothing when no row matches.
                Return Me.DB.Set(Of TModel).Find(PrimaryKey)

            Else

                MessageBox.Show("Není vybrán žádný řádek.", "Neplatná operace", MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return Nothing

            End If

        End Function

        Private Sub FormController_FormClosed(Result As DialogResult)

            If Result = DialogResult.OK Then

                ' BeforeSave, Save and AfterSave run in this order inside one ExecutionStrategy
                ' call. When the user gives up retrying, the owner still drops this controller
                ' before the error goes on.
                Try
                    Database.ExecutionStrategy.Execute(Sub()
                                                           Me.BeforeSave(Me.Model, Me.DB)
                                                           Me.Save(Me.Model, Me.DB)
                                                           Me.AfterSave(Me.Model, Me.DB)
                                                       End Sub)
                Catch
                    RaiseEvent ModificationCompleted(Me.DB.GetPrimaryKey(Me.Model))
                    Throw
                End Try

                ' These are raised only after a successful save: refresh first, then select with
                ' the entity's key.
                RaiseEvent RefreshRequest()
                RaiseEvent SelectRequest(Me.DB.GetPrimaryKey(Me.Model))

            Else

                Me.AfterCancel(Me.Model, Me.DB)

            End If

            ' Reached after both save and cancel, so listeners always learn that the edit ended.
            RaiseEvent ModificationCompleted(Me.DB.GetPrimaryKey(Me.Model))

        End Sub

#Region " IDisposable "

        Private disposedValue As Boolean

        ''' <summary>
        ''' Disposes the context at most once, and only from Dispose(True). No finalizer is
        ''' declared, so disposing is the caller's job.
        ''' </summary>
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)

            If Not Me.disposedValue Then

                If disposing Then

                    Me.DB.Dispose()

                End If

            End If

            Me.disposedValue = True

        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose

            Me.Dispose(True)

        End Sub

#End Region

    End Class

End Namespace
