' Describes a parcel carrier by title and abbreviation, with a bindable list of type choices and
' the selected type.
Namespace ViewModels
    Public Class ParcelCarrierViewModel

        Public Property Title As String
        Public Property TitleAbbreviation As String
        Public Property TypeList As System.ComponentModel.BindingList(Of ComboBoxItemViewModel)
        Public Property SelectedType As ComboBoxItemViewModel

        Public Sub New()
            ' Creating the list here means callers can add types at once; SelectedType starts as
            ' Nothing.
            Me.TypeList = New System.ComponentModel.BindingList(Of ComboBoxItemViewModel)
        End Sub

    End Class
End Namespace
