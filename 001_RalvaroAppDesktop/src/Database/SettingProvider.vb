' Builds the database connection setting from the stored server, login, password and database
' values.
Namespace Database
Class SettingProvider
  Private Sub New()
  End Sub
  Public Shared Function GetSetting() As Ralvaro.Database.Setting
    Return New Ralvaro.Database.Setting(My.Settings.DBServer, My.Settings.DBLogin, My.Settings.DBPassword, My.Settings.DBDatabase)
  End Function

End Class
End Namespace
