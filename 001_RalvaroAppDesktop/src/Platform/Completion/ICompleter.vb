' Completes an exportable model and reports OK or EmailFailed as a CompletionStatus.
Imports Ralvaro.Model

Namespace Platform.Completion

    Friend Interface ICompleter

        Function Complete(ByVal Model As IExportable) As CompletionStatus

    End Interface

End Namespace
