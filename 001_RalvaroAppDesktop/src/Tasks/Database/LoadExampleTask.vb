Imports MySql.Data.MySqlClient

Namespace Tasks.Database
''' <summary>
''' Loads the example data that ships with the program (the SQL beside the database scripts,
''' embedded in this assembly) into the database the setting names, in one script run.
''' </summary>
Friend Class LoadExampleTask
    Inherits Global.Task.Task

    Private ReadOnly Setting As Global.Ralvaro.Database.Setting

    Public Sub New(Setting As Global.Ralvaro.Database.Setting)
        Me.Setting = Setting
    End Sub

    Public Overrides ReadOnly Property Name() As String
        Get
            Return "Nahrání vzorových dat"
        End Get
    End Property

    Public Overrides Sub Run()
        ChangeProgressStyle(Global.Task.ProgressStyle.MARQUEE)
        ChangeMessage("Nahrávání vzorových dat...")
        Using Stream = GetType(LoadExampleTask).Assembly.GetManifestResourceStream("Ralvaro.App.Desktop.Tasks.Database.example.sql"),
              Reader As New IO.StreamReader(Stream),
              Connection As New MySqlConnection(Setting.GetConnectionString(300))
            Connection.Open()
            Dim Script As New MySqlScript(Connection, Reader.ReadToEnd())
            Script.Execute()
        End Using
    End Sub

End Class
End Namespace
