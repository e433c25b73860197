Imports WinFormToolkit
Imports Ralvaro.App.Desktop.ViewModels
Imports Ralvaro.App.Desktop.ViewModels.ViewParameter

Namespace Components

    ''' <summary>
    ''' Komponenta vstupního parametru funkčně závislá na typu parametru.
    ''' </summary>
    Partial Friend Class ParameterComponent

        Inherits UserControl

        Implements IComponent(Of ParameterCollectionViewModel)

        ''' <summary>
        ''' Seznam podporovaných controlů.
        ''' </summary>
        Private ReadOnly ParameterControlGetterMapping As Dictionary(Of Type, Func(Of IParameterViewModel, Control)) =
            New Dictionary(Of Type, Func(Of IParameterViewModel, Control)) _
            From {
                {GetType(TextBoxParameterViewModel(Of Decimal?)), AddressOf GetDecimalTextBoxParameterControl},
                {GetType(TextBoxParameterViewModel(Of String)), AddressOf GetTextBoxParameterControl},
                {GetType(OverridableComboBoxParameterViewModel), AddressOf GetComboBoxParameterControl},
                {GetType(ListBoxParameterViewModel(Of ComboBoxItemViewModel)), AddressOf GetListBoxParameterControl}
            }

        ''' <summary>
        ''' Mapování komponent vstupních parametrů na view modely.
        ''' </summary>
        Private ReadOnly ParameterControlMapping As Dictionary(Of Control, IParameterViewModel) = New Dictionary(Of Control, IParameterViewModel)

        ''' <summary>
        ''' Delegát události <see cref="OverrideClicked"/>.
        ''' </summary>
        ''' <param name="Sender">Instance <see cref="ParameterComponent"/>, která vyvolala událost.</param>
        ''' <param name="ViewModel">View model vstupního parametru.</param>
        Public Delegate Sub OverrideClickedEventHandler(Sender As ParameterComponent, ViewModel As IParameterViewModel)

        ''' <summary>
        ''' Událost vyvolaná stlačením tlačítka Upravit.
        ''' </summary>
        Public Event OverrideClicked As OverrideClickedEventHandler

        ''' <summary>
        ''' Delegát události <see cref="ValueChanged"/>.
        ''' </summary>
        ''' <param name="Sender">Instance <see cref="ParameterComponent"/>, která vyvolala událost.</param>
        ''' <param name="ViewModel">View model vstupního parametru.</param>
        Public Delegate Sub ValueChangedEventHandler(Sender As ParameterComponent, ViewModel As IParameterViewModel)

        ''' <summary>
        ''' Událost vyvolaná při změně hodnoty komponenty vstupního parametru.
        ''' </summary>
        Public Event ValueChanged As ValueChangedEventHandler

        ''' <summary>
        ''' Nastaví <see cref="ParameterComponent"/>.
        ''' </summary>
        ''' <param name="ViewModel"><see cref="ParameterCollectionViewModel"/> přiřazený komponentě.</param>
        Public Sub SetViewModel(ViewModel As ParameterCollectionViewModel) Implements IComponent(Of ParameterCollectionViewModel).SetViewModel
            ' The panel is rebuilt from scratch: one empty row is left, and every parameter fills
            ' the current last row and then appends a new one.
            Dim OldControls As List(Of Control) = ParameterTablePanel.Controls.Cast(Of Control)().ToList()
            ParameterTablePanel.Controls.Clear()
            For Each OldControl As Control In OldControls
                OldControl.Dispose()
            Next
            ParameterControlMapping.Clear()
            ParameterTablePanel.RowStyles.Clear()
            ParameterTablePanel.RowCount = 1
            ParameterTablePanel.RowStyles.Add(New RowStyle())

            ' Controls are looked up by the exact runtime type of the parameter. A type missing
            ' from ParameterControlGetterMapping, including a subclass of a listed type, throws
            ' KeyNotFoundException.
            For Each Parameter As IParameterViewModel In ViewModel.ParameterCollection

                ' Přidání labelu.
                Dim Label As Label = New Label()
                Label.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                Label.AutoSize = True
                Label.Margin = New Padding(3, 6, 3, 6)
                Label.Text = Parameter.Name

                ' RowCount - 1 is always the empty last row. For example, with two parameters rows
                ' 0 and 1 are filled and RowCount ends at 3.
                ParameterTablePanel.Controls.Add(Label, 0, ParameterTablePanel.RowCount - 1)

                ' Přidání controlu.
                Dim Control As Control = ParameterControlGetterMapping(Parameter.GetType()).Invoke(Parameter)

                ParameterTablePanel.Controls.Add(Control, 1, ParameterTablePanel.RowCount - 1)
                ' Event handlers find the parameter from the sending control through this mapping,
                ' so every created control must be registered here.
                ParameterControlMapping(Control) = Parameter
                ParameterTablePanel.RowStyles.Add(New RowStyle())
                ParameterTablePanel.RowCount += 1
            Next
        End Sub

        ''' <summary>
        ''' Nastaví <see cref="ParameterComponent"/>.
        ''' </summary>
        ''' <param name="ViewModel"><see cref="IParameterViewModel"/> přiřazený komponentě.</param>
        Public Sub SetViewModel(ViewModel As IParameterViewModel)

            ' This refreshes one combo box in place without rebuilding the panel. Single throws
            ' unless exactly one control maps to this exact instance, and the cast only succeeds
            ' for combo box parameters.
            Dim CorrespondingControl As OverridableComboBoxComponent = CType(ParameterControlMapping.Single(Function(x As KeyValuePair(Of Control, IParameterViewModel)) x.Value Is ViewModel).Key, OverridableComboBoxComponent)
            CorrespondingControl.SetViewModel(CType(ViewModel, OverridableComboBoxParameterViewModel).ComboBox)

        End Sub

        ''' <summary>
        ''' Vrátí <see cref="TextBox"/> s nastavení <see cref="IParameterViewModel"/> pro číselný parametr.
        ''' </summary>
        ''' <param name="ParameterViewModel"><see cref="IParameterViewModel"/>.</param>
        ''' <returns><see cref="TextBox"/>.</returns>
        Private Function GetDecimalTextBoxParameterControl(ParameterViewModel As IParameterViewModel) As Control

            Dim Control As New TextBox With {
                .Enabled = CType(ParameterViewModel, TextBoxParameterViewModel(Of Decimal?)).Enabled,
                .Size = New Size(128, 20)
            }
            ' A parameter with no value leaves the box empty. ToString uses the current culture,
            ' the same one TryParse uses when reading the text back.
            If CType(ParameterViewModel, TextBoxParameterViewModel(Of Decimal?)).Value.HasValue Then

                Control.Text = CType(ParameterViewModel, TextBoxParameterViewModel(Of Decimal?)).Value.Value.ToString()

            End If
            ' Validated fires only after focus leaves and validation passes, so the value is
            ' reported then, not on each keystroke.
            AddHandler Control.Validated, AddressOf ParameterControl_Validated
            Return Control

        End Function

        ''' <summary>
        ''' Vrátí <see cref="TextBox"/> s nastavení <see cref="IParameterViewModel"/> pro textový parametr.
        ''' </summary>
        ''' <param name="ParameterViewModel"><see cref="IParameterViewModel"/>.</param>
        ''' <returns><see cref="TextBox"/>.</returns>
        Private Function GetTextBoxParameterControl(ParameterViewModel As IParameterViewModel) As Control

            ' A Nothing value shows as an empty box, and on validation an empty string is written
            ' back rather than Nothing.
            Dim Control As New TextBox With {
                .Enabled = CType(ParameterViewModel, TextBoxParameterViewModel(Of String)).Enabled,
                .Text = CType(ParameterViewModel, TextBoxParameterViewModel(Of String)).Value,
                .Size = New Size(128, 20)
            }
            AddHandler Control.Validated, AddressOf ParameterControl_Validated
            Return Control

        End Function

        ''' <summary>
        ''' Vrací <see cref="OverridableComboBoxComponent"/> s nastaveným <see cref="ComboBox"/> <see cref="IParameterViewModel"/> pro výběr z číselníku.
        ''' </summary>
        ''' <param name="ParameterViewModel"><see cref="IParameterViewModel"/>.</param>
        ''' <returns><see cref="OverridableComboBoxComponent"/>.</returns>
        Private Function GetComboBoxParameterControl(ParameterViewModel As IParameterViewModel) As Control

            Dim Control As New OverridableComboBoxComponent With {
                .Size = New Size(155, 21)
            }
            ' Combo box changes are reported through the component's own events, not through
            ' Validated.
            AddHandler Control.OverrideClicked, AddressOf ComboBoxParameterControl_OverrideClicked
            AddHandler Control.ValueChanged, AddressOf ComboBoxParameterControl_ValueChanged
            Control.SetViewModel(CType(ParameterViewModel, OverridableComboBoxParameterViewModel).ComboBox)
            Return Control

        End Function

        ''' <summary>
        ''' Vrátí <see cref="CheckedListBox"/> s nastavenou <see cref="ViewParameter.ListBoxParameterViewModel"/> pro výběr z hodnot seznamu.
        ''' </summary>
        ''' <param name="ParameterViewModel"><see cref="IParameterViewModel"/>.</param>
        ''' <returns><see cref="CheckedListBox"/>.</returns>
        Private Function GetListBoxParameterControl(ParameterViewModel As IParameterViewModel) As Control

            Dim Control As New CheckedListBox With {
                .CheckOnClick = True,
                .DisplayMember = "Value",
                .Size = New Size(128, 64)
            }
            AddHandler Control.Validated, AddressOf ParameterControl_Validated

            ' With no item collection the list stays empty. When it is set, SelectedItemCollection
            ' must also be set, because it is queried for every item.
            If CType(ParameterViewModel, ListBoxParameterViewModel(Of ComboBoxItemViewModel)).ItemCollection IsNot Nothing Then

                For Each Item As ComboBoxItemViewModel In CType(ParameterViewModel, ListBoxParameterViewModel(Of ComboBoxItemViewModel)).ItemCollection

                    ' An item starts checked when it is contained in the selected collection.
                    Control.Items.Add(Item, CType(ParameterViewModel, ListBoxParameterViewModel(Of ComboBoxItemViewModel)).SelectedItemCollection.Contains(Item))

                Next

            End If
            Return Control

        End Function

        ''' <summary>
        ''' Vyvolání události <see cref="ValueChanged"/> při validaci formuláře.
        ''' </summary>
        ''' <param name="sender">Instance <see cref="Control"/>, která vyvolala událost.</param>
        ''' <param name="e">Parametry události.</param>
        Private Sub ParameterControl_Validated(sender As Object, e As EventArgs)
            ' Only controls registered in SetViewModel can be looked up here. Any other sender
            ' throws KeyNotFoundException.
            Dim ParameterViewModel As IParameterViewModel = ParameterControlMapping(CType(sender, Control))

            ' Změna hodnoty view modelu při změně hodnot v komponentě.
            If TypeOf ParameterViewModel Is TextBoxParameterViewModel(Of Decimal?) Then
                Dim DecimalValue As Decimal

                ' Empty or unparsable text sets the value to Nothing while the box keeps showing
                ' the text. Under a culture with a comma separator "12,5" gives 12.5, and "abc"
                ' gives Nothing.
                If Not String.IsNullOrEmpty(CType(sender, TextBox).Text) _
                    AndAlso Decimal.TryParse(CType(sender, TextBox).Text, DecimalValue) Then

                    CType(ParameterViewModel, TextBoxParameterViewModel(Of Decimal?)).Value = DecimalValue

                Else

                    CType(ParameterViewModel, TextBoxParameterViewModel(Of Decimal?)).Value = Nothing

                End If

            ElseIf TypeOf ParameterViewModel Is TextBoxParameterViewModel(Of String) Then

                CType(ParameterViewModel, TextBoxParameterViewModel(Of String)).Value = CType(sender, TextBox).Text

            ElseIf TypeOf ParameterViewModel Is ListBoxParameterViewModel(Of ComboBoxItemViewModel) Then

                ' The selection is replaced by a new list of the checked items. The previous list
                ' is not modified.
                CType(ParameterViewModel, ListBoxParameterViewModel(Of ComboBoxItemViewModel)).SelectedItemCollection = CType(sender, CheckedListBox).CheckedItems.OfType(Of ComboBoxItemViewModel).ToList()

            End If
            ' Raised for every validated control, even when the value did not change.
            RaiseEvent ValueChanged(Me, ParameterViewModel)
        End Sub

        ''' <summary>
        ''' Vyvolání události <see cref="OverrideClicked"/> při stlačení tlačítka Upravit.
        ''' </summary>
        ''' <param name="Sender">Instance <see cref="OverridableComboBoxComponent"/>, která vyvolala událost.</param>
        Private Sub ComboBoxParameterControl_OverrideClicked(Sender As OverridableComboBoxComponent)
            ' The mapped parameter view model is passed on, so subscribers never need the control
            ' itself.
            RaiseEvent OverrideClicked(Me, ParameterControlMapping(Sender))
        End Sub

        ''' <summary>
        ''' Vyvolání události <see cref="ValueChanged"/> při změně vybrané položky v <see cref="ComboBox"/>.
        ''' </summary>
        ''' <param name="Sender">Instance <see cref="OverridableComboBoxComponent"/>, která vyvolala událost.</param>
        ''' <param name="ViewModel">Vybraná položka v <see cref="OverridableComboBoxComponent"/>.</param>
        Private Sub ComboBoxParameterControl_ValueChanged(Sender As OverridableComboBoxComponent, ViewModel As ComboBoxItemViewModel)
            Dim ParameterViewModel As IParameterViewModel = ParameterControlMapping(Sender)
            ' The selection is stored before the event is raised, so handlers see the new item.
            CType(ParameterViewModel, OverridableComboBoxParameterViewModel).ComboBox.SelectedItem = ViewModel

            RaiseEvent ValueChanged(Me, ParameterViewModel)

        End Sub

    End Class

End Namespace
