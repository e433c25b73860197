' Sign-in form controller outcomes: Success, Cancel, or LogIn, mirroring the log-in enum.
Namespace Controllers.Form

    Friend Enum SingInFormControllerResult

        Success

        Cancel

        LogIn

    End Enum

End Namespace
