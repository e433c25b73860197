' Log-in form controller outcomes: Success, Cancel, or the SignIn choice.
Namespace Controllers.Form

    Friend Enum LogInFormControllerResult

        Success

        Cancel

        SignIn

    End Enum

End Namespace
