' Shows a dialog that lists notifications and opens details for the chosen one. On Load, each
' entry in Model becomes a view model with a title and description chosen by its Type string, and
' the list is bound to the hosted NotificationControl. Selecting a "Sell.Action" entry parses its
' XML Message, resolves the referenced log records through DB into sell actions and their sells,
' and opens a completed-actions dialog. Escape closes the form with OK. DB and Model must both be
' set before the form loads, because Load reads Model and the sell-action descriptions query DB.
Imports Ralvaro.App.Desktop.ViewModels

Namespace Forms
Friend Class NotificationForm

#Region "Builders"
    Public Sub New()
        MyBase.New()

        ' Toto volání je vyžadováno návrhářem.
        InitializeComponent()

        ' Přidejte všechny inicializace po volání funkce InitializeComponent().

    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Database context used for the Log, SellAction and Sell lookups, and passed on to the details
    ''' controller.
    ''' </summary>
    Public Property DB() As Ralvaro.Platform.Database.Context
    Public Property Model() As IList(Of Ralvaro.Model.Notification)
#End Region

#Region "Methods"
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.NotificationControl.NotificationListView.ItemsSource = GetViewModel()
    End Sub

    ''' <summary>
    ''' The form's KeyDown uses WinForms key codes, but NotificationControl raises WPF key events.
    ''' Escape is therefore handled in both handlers, so the dialog closes wherever focus is.
    ''' </summary>
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape : Me.DialogResult = DialogResult.OK
        End Select
    End Sub

    Private Sub NotificationControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Input.KeyEventArgs) Handles NotificationControl.KeyDown
        Select Case e.Key
            Case System.Windows.Input.Key.Escape : Me.DialogResult = DialogResult.OK
        End Select
    End Sub

    Private Function GetViewModel() As IList(Of NotificationViewModel)
        Dim items As New List(Of NotificationViewModel)

        ' Model being Nothing makes this loop throw, so Model must be assigned before Load.
        For Each i As Ralvaro.Model.Notification In Me.Model
            Dim item As New NotificationViewModel
            item.Id = i.Id
            item.Title = Me.GetNotificationTitle(i.Type)
            item.Description = Me.GetNotificationDescription(i)
            item.Date = i.Date

            items.Add(item)
        Next

        Return items
    End Function

    ''' <summary>
    ''' An unknown Type gives a Nothing title, and GetNotificationDescription does the same for the
    ''' description. The entry is still listed.
    ''' </summary>
    Private Function GetNotificationTitle(ByVal Type As String) As String
        Select Case Type
            Case "Sell.Action" : Return "Automatizace objednávek"
            Case "Synchronization" : Return "Synchronizace"
            Case Else : Return Nothing
        End Select
    End Function

    Private Function GetNotificationDescription(ByVal Notification As Ralvaro.Model.Notification) As String
        Select Case Notification.Type
            Case "Sell.Action" : Return Me.GetSellActionNotificationDescription(Notification)
            Case "Synchronization" : Return "Synchronizace byla provedena. Kliknutím zobrazíte podrobnosti."
            Case Else : Return Nothing
        End Select
    End Function

    Private Function GetSellActionNotificationDescription(ByVal Notification As Ralvaro.Model.Notification) As String
        Dim notify As Ralvaro.Platform.Notification.SellAction = Me.GetSellActionNotification(Notification)
        If notify IsNot Nothing Then
            ' Sums the comma-separated entries that follow the first two characters of each log's
            ' Content, skipping log ids not found in DB. For example, "5:10,11,12" becomes
            ' "10,11,12", which counts as 3. A total of exactly 1 uses the singular sentence.
            Dim count As Integer = notify.LogId.Select(Function(x) Me.DB.Log.Find(x)).Where(Function(x) x IsNot Nothing).Select(Function(x) x.Content).Sum(Function(x) x.Substring(2).Split(",").Count)
            If count = 1 Then
                Return "Akce byla provedena k 1 objednávce. Kliknutím zobrazíte podrobnosti."
            Else
                Return String.Format("Akce byla provedena k {0} objednávkám. Kliknutím zobrazíte podrobnosti.", count)
            End If
        Else
            Return Nothing
        End If
    End Function

    Private Sub NotificationControl_NotificationSelected(ByVal Item As NotificationViewModel) Handles NotificationControl.NotificationSelected
        ' Single throws unless exactly one Model entry has the selected Id.
        Dim notification As Ralvaro.Model.Notification = Me.Model.Single(Function(x) x.Id = Item.Id)

        Select Case notification.Type
            Case "Sell.Action"
                Dim notify As Ralvaro.Platform.Notification.SellAction = Me.GetSellActionNotification(notification)
                If notify IsNot Nothing Then
                    Dim controller As New Ralvaro.App.Desktop.Controllers.Form.CompletedSellActionFormController(Me.DB)
                    ' Each log Content is read as "actionId:sellId,sellId,...". For example,
                    ' "7:3,4" maps SellAction 7 to Sells 3 and 4. Logs whose action id is not
                    ' found are dropped. Two logs naming the same action would make ToDictionary
                    ' throw, because the action is the key.
                    Dim logs As Dictionary(Of Ralvaro.Platform.Database.SellAction, IEnumerable(Of Ralvaro.Platform.Database.Sell)) = notify.LogId.Select(Function(x) Me.DB.Log.Find(x)).Where(Function(x) x IsNot Nothing).Select(Function(x) x.Content).Where(Function(x) Me.DB.SellAction.Find(Integer.Parse(x.Substring(0, x.IndexOf(":")))) IsNot Nothing).ToDictionary(Function(x) Me.DB.SellAction.Find(Integer.Parse(x.Substring(0, x.IndexOf(":")))), Function(x) x.Substring(x.IndexOf(":") + 1).Split(",").ToList.Select(Function(y) Me.DB.Sell.Find(Integer.Parse(y))).AsEnumerable)
                    controller.ShowDialog(logs)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Any parse or deserialization failure yields Nothing. Callers then show no description or
    ''' open no details, without any message to the user.
    ''' </summary>
    Private Function GetSellActionNotification(ByVal Notification As Ralvaro.Model.Notification) As Ralvaro.Platform.Notification.SellAction
        Try
            Dim reader As New System.IO.StringReader(Notification.Message)
            Dim builder As New System.Xml.Serialization.XmlSerializer(GetType(Ralvaro.Platform.Notification.SellAction))
            Return CType(builder.Deserialize(reader), Ralvaro.Platform.Notification.SellAction)
        Catch ex As System.Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Unlike GetSellActionNotification, a failure here shows an error message box before returning
    ''' Nothing.
    ''' </summary>
    Private Function GetSynchronizationNotification(ByVal Item As NotificationViewModel) As Ralvaro.Platform.Notification.Synchronization
        Try
            Dim notify As Ralvaro.Model.Notification = Me.Model.Single(Function(x) x.Id = Item.Id)
            Dim reader As New System.IO.StringReader(notify.Message)
            Dim builder As New System.Xml.Serialization.XmlSerializer(GetType(Ralvaro.Platform.Notification.Synchronization))
            Return CType(builder.Deserialize(reader), Ralvaro.Platform.Notification.Synchronization)
        Catch ex As System.Exception
            MessageBox.Show("Nastala chyba při načítání upozornění.", "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
#End Region

End Class
End Namespace
