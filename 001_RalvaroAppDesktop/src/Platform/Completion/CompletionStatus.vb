Namespace Platform.Completion

    ''' <summary>
    ''' EmailFailed is the only failure value that Complete can return.
    ''' </summary>
    Friend Enum CompletionStatus

        ' Vše v pořádku.
        OK

        ' Chyba odesílání emailů.
        EmailFailed

    End Enum

End Namespace
