Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.Platform.Database

Namespace Controllers.Form
    ''' <summary>
    ''' Shows the notifications since the last look in a plain list: NotificationForm hosts a WPF
    ''' list, which does not run here. Titles, descriptions and the double-click on a sell action
    ''' notification (its completed actions) follow NotificationForm.
    ''' </summary>
    Friend Class NotificationCollectionFormController
        Inherits CollectionFormController(Of IList(Of Ralvaro.Model.Notification), Ralvaro.Model.Notification, NotificationViewModel)

        Public Sub New(DB As Context)
            MyBase.New(DB)
        End Sub

        Protected Overrides ReadOnly Property Text As String
            Get
                Return "Upozornění"
            End Get
        End Property

        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "notification"
            End Get
        End Property

        ''' <summary>
        ''' Lists the notifications from LastNotificationDate on, newest first, and moves that date
        ''' to now.
        ''' </summary>
        Public Overloads Function ShowDialog() As DialogResult
            ' The setting is read before it is moved on. Example: after a last look at 10:00,
            ' opening at 12:00 lists notifications dated 10:00 or later and sets the setting to
            ' 12:00, so the next opening shows only newer ones, plus any stamped exactly 12:00,
            ' since the test is >=.
            Dim Since As Date = My.Settings.LastNotificationDate
            ' ToList runs the query now, before the setting changes.
            Dim Notifications = DB.Notification.Where(Function(x) x.Date >= Since).OrderByDescending(Function(x) x.Date).ToList()
            My.Settings.LastNotificationDate = Date.Now
            Return ShowDialog(Notifications)
        End Function

        Protected Overrides Function GetCollectionForm() As Forms.CollectionForm(Of NotificationViewModel)
            ' The collection form gets a fresh instance on each call.
            Return New Forms.CollectionModifyForm(Of NotificationViewModel)
        End Function

        Protected Overrides Function GetModel() As ICollection(Of Ralvaro.Model.Notification)
            ' The list passed to ShowDialog is used as it is.
            Return Source
        End Function

        Protected Overrides Function GetViewModel(Model As Ralvaro.Model.Notification) As NotificationViewModel
            Return New NotificationViewModel With {
                .Id = Model.Id,
                .Title = GetTitle(Model.Type),
                .Description = GetDescription(Model),
                .Date = Model.Date
            }
        End Function

        ''' <summary>
        ''' Types other than these two get no title.
        ''' </summary>
        Private Shared Function GetTitle(Type As String) As String
            Select Case Type
                Case "Sell.Action" : Return "Automatizace objednávek"
                Case "Synchronization" : Return "Synchronizace"
                Case Else : Return Nothing
            End Select
        End Function

        Private Function GetDescription(Notification As Ralvaro.Model.Notification) As String
            Select Case Notification.Type
                Case "Sell.Action"
                    Dim Logs = GetSellActionLogs(Notification)
                    ' A notification whose message cannot be read gets no description.
                    If Logs Is Nothing Then Return Nothing
                    ' Each log reads "actionId:sellId,sellId,…".
                    Dim Count As Integer = Logs.Sum(Function(x) x.Substring(x.IndexOf(":") + 1).Split(","c).Count)
                    ' Example: logs "3:10,11" and "4:12" give 2 + 1 = 3 orders and the plural
                    ' text; exactly one order gives the singular text.
                    Return If(Count = 1, "Akce byla provedena k 1 objednávce. Kliknutím zobrazíte podrobnosti.", String.Format("Akce byla provedena k {0} objednávkám. Kliknutím zobrazíte podrobnosti.", Count))
                Case "Synchronization" : Return "Synchronizace byla provedena. Kliknutím zobrazíte podrobnosti."
                Case Else : Return Nothing
            End Select
        End Function

        ''' <summary>
        ''' The contents of the logs a sell action notification names; Nothing for a malformed one.
        ''' </summary>
        Private Function GetSellActionLogs(Notification As Ralvaro.Model.Notification) As IList(Of String)
            ' Any failure, in the XML or in a lookup, ends in Nothing; log ids not found in DB.Log
            ' are dropped rather than failing.
            Try
                Dim Serializer As New System.Xml.Serialization.XmlSerializer(GetType(Ralvaro.Platform.Notification.SellAction))
                Dim Message = CType(Serializer.Deserialize(New IO.StringReader(Notification.Message)), Ralvaro.Platform.Notification.SellAction)
                Return Message.LogId.Select(Function(x) DB.Log.Find(x)).Where(Function(x) x IsNot Nothing).Select(Function(x) x.Content).ToList()
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Sub Me_EntityDoubleClicked(Notification As Ralvaro.Model.Notification) Handles Me.EntityDoubleClicked
            ' Only sell action notifications open details; the double click does nothing on others
            ' or on no row.
            If Notification Is Nothing OrElse Notification.Type <> "Sell.Action" Then Return
            Dim Logs = GetSellActionLogs(Notification)
            If Logs Is Nothing Then Return
            ' A log whose action has since been deleted names no key and is left out.
            Dim Actions = Logs.Where(Function(x) DB.SellAction.Find(Integer.Parse(x.Substring(0, x.IndexOf(":")))) IsNot Nothing).ToDictionary(Function(x) DB.SellAction.Find(Integer.Parse(x.Substring(0, x.IndexOf(":")))),
                                            Function(x) x.Substring(x.IndexOf(":") + 1).Split(","c).Select(Function(y) DB.Sell.Find(Integer.Parse(y))).ToList().AsEnumerable())
            ' Each still-existing action maps to the orders its log lists, e.g. "7:101,102" gives
            ' action 7 with orders 101 and 102. An order no longer found comes as Nothing in its
            ' list, and two logs of the same action make ToDictionary throw. The Using disposes
            ' the controller after its dialog closes.
            Using Controller As New CompletedSellActionFormController(DB)
                Controller.ShowDialog(Actions)
            End Using
        End Sub

    End Class
End Namespace
