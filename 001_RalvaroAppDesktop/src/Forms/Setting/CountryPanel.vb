' Lets the user choose which countries are visible. LoadData binds the list to the context's
' locally tracked countries and sets each item's starting check state. SaveData copies each row's
' check back to that country's Visible flag.
Imports Ralvaro.Platform.Database

Namespace Forms.Setting
Friend Class CountryPanel

#Region " Constructor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region " Data"

    Private Property DB As RalvaroContext
    Public Sub LoadData(ByVal DB As RalvaroContext)

        Me.DB = DB
        CountryListBox.DataSource = DB.Country.Local
        CountryListBox.DisplayMember = "Name"

        For Index As Integer = 0 To CountryListBox.Items.Count - 1
            ' States are set after binding because each is chosen from the bound Country item.
            CountryListBox.SetItemCheckState(Index, Me.GetCheckState(CountryListBox.Items(Index)))
        Next

    End Sub

    Public Sub SaveData()

        For Index As Integer = 0 To CountryListBox.Items.Count - 1
            ' GetItemChecked is also true for indeterminate items, so the locked country is always
            ' saved as visible.
            CountryListBox.Items(Index).Visible = CountryListBox.GetItemChecked(Index)
        Next

    End Sub

    Private Sub CountryListBox_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CountryListBox.ItemCheck

        ' Forcing the new value back to indeterminate stops the user from toggling the locked
        ' item.
        If e.CurrentValue = CheckState.Indeterminate Then
            e.NewValue = CheckState.Indeterminate
        End If

    End Sub

    Private Function GetCheckState(ByVal Country As Country) As CheckState

        ' The Czech Republic is locked as indeterminate; every other country starts unchecked.
        If Country.Code = CountryCode.CzechRepublic Then
            Return CheckState.Indeterminate
        Else
            Return CheckState.Unchecked
        End If

    End Function

#End Region

End Class
End Namespace
