' Binds the dealer service status list to the statuses tracked by the database context. A status
' counts as in use only when some dealer service record stores its Id, and unlike the other status
' lists no panel selection is checked.
Imports Ralvaro.Model
Imports Ralvaro.Platform.Database
Imports System.Linq
Imports System.Data.Entity

Namespace Forms.Setting.Servis.Dealer
    Friend Class StatusListControl
        Inherits SequenceListControl(Of ServisDealerStatus)
        Protected Overrides ReadOnly Property ViewName As String
            Get
                Return "servis_dealer_status"
            End Get
        End Property
        Protected Overrides ReadOnly Property DisplayMember As String
            Get
                Return "Value"
            End Get
        End Property
        Protected Overrides ReadOnly Property EntityUsedMessage As String
            Get
                Return "Stav nelze smazat, existuje reklamace s tímto stavem nebo stav je používán ve funkci vyřídit."
            End Get
        End Property
        Public Overloads Sub Initialize(DB As Model.Context)
            Initialize(New Equin.ApplicationFramework.BindingListView(Of ServisDealerStatus)(DB.ServisDealerStatus.Local.ToBindingList), DB)
        End Sub
        Public Overrides Function IsEntityUsed(Entity As ServisDealerStatus) As Boolean
            ' Count is translated into a database query, so only saved dealer service records are
            ' considered.
            Return DB.DealerServis.Where(Function(O) O.IdStatus = Entity.Id).Count > 0
        End Function
    End Class
End Namespace
