' Sealed class visible only inside its assembly, declaring no members.
Namespace Forms
Friend NotInheritable Class SplashForm

End Class
End Namespace
