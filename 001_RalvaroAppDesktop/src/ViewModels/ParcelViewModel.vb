' Editable state of one parcel form. It holds flags for which controls are enabled, checked or
' visible, along with address, contact, money and payment fields and the status. It also holds
' nested custom and unit view models, the unit rows with a selected one, and carrier and type
' picks.
Imports System.ComponentModel
Imports Ralvaro.App.Desktop.ViewModels.Parcel
Imports Ralvaro.Model

Namespace ViewModels
Public Class ParcelViewModel
	Public Property ControlsEnabled As Boolean
	Public Property ComposeChecked As Boolean
	Public Property ComposeVisible As Boolean
	Public Property SourceEnabled As Boolean
	Public Property Address As AddressViewModel
	Public Property Email As String
	Public Property Phone As String
	Public Property Cash As Decimal
	Public Property Price As Decimal
	Public Property Postage As Decimal
	Public Property Account As String
	Public Property Bank As String
	Public Property Variab As String
	Public Property Status As ParcelStatusType
	Public Property Custom As Parcel.CustomViewModel
	Public Property Unit As Parcel.UnitViewModel
	''' <summary>
	''' Created empty with each instance, so Units is never Nothing unless reassigned. As a
	''' BindingList it raises list-change events that bound controls follow.
	''' </summary>
	Public Property Units As BindingList(Of UnitRowViewModel) = New BindingList(Of UnitRowViewModel)
	Public Property SelectedUnit As Parcel.UnitRowViewModel
	Public Property Carrier As ComboBoxViewModel
	Public Property Type As ComboBoxViewModel
End Class
End Namespace
