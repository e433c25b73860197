''' <summary>
''' Database context built from the settings returned by SettingProvider.GetSetting.
''' </summary>
Public Class RalvaroContext
    Inherits Global.Ralvaro.Platform.Database.Context
    Public Sub New()
        MyBase.New(Global.Ralvaro.App.Desktop.Database.SettingProvider.GetSetting)
    End Sub
End Class
