Namespace Controls
Public Class AddressPanel

    ''' <summary>
    ''' Shows the address; the country list is filled from .Countries and the country picked in it.
    ''' </summary>
    Public Sub LoadViewModel(ByVal ViewModel As ViewModels.AddressViewModel)
        With ViewModel
            Me.CompanyTextBox.Text = .Company
            Me.NameTextBox.Text = .Name
            Me.SurnameTextBox.Text = .Surname
            Me.StreetTextBox.Text = .Street
            Me.ZipTextBox.Text = .Zip
            Me.CityTextBox.Text = .City
            Me.CountryComboBox.Items.Clear()
            If .Countries IsNot Nothing Then Me.CountryComboBox.Items.AddRange(.Countries.ToArray())
            Me.CountryComboBox.SelectedItem = .Country
        End With
    End Sub

    ''' <summary>
    ''' Returns a new view model each time, so two panels never share one.
    ''' </summary>
    Public Function SaveViewModel() As ViewModels.AddressViewModel
        Return New ViewModels.AddressViewModel With {
            .Company = Me.CompanyTextBox.Text,
            .Name = Me.NameTextBox.Text,
            .Surname = Me.SurnameTextBox.Text,
            .Street = Me.StreetTextBox.Text,
            .Zip = Me.ZipTextBox.Text,
            .City = Me.CityTextBox.Text,
            .Country = CType(Me.CountryComboBox.SelectedItem, Ralvaro.Platform.Database.Country),
            .Countries = Me.CountryComboBox.Items.Cast(Of Ralvaro.Platform.Database.Country).ToList()
        }
    End Function

    ''' <summary>
    ''' A font-scaled host scales the size limits its designer gives, as .NET does; Mono scales
    ''' only the bounds (location and size in two calls), so the limit would cut off the last row.
    ''' </summary>
    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso (specified And BoundsSpecified.Size) <> 0 Then
            Me.MaximumSize = New Size(CInt(Me.MaximumSize.Width * factor.Width), CInt(Me.MaximumSize.Height * factor.Height))
            Me.MinimumSize = New Size(CInt(Me.MinimumSize.Width * factor.Width), CInt(Me.MinimumSize.Height * factor.Height))
        End If
        MyBase.ScaleControl(factor, specified)
    End Sub
End Class
End Namespace
