' Event data carrying how many notifications were loaded.
Namespace Controllers

	Friend Class NotificationLoadedEventArgs

        Public Property NotificationCount As Integer

    End Class

End Namespace
