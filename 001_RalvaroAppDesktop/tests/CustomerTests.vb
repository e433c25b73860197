Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Controllers.Entity
Imports Ralvaro.App.Desktop.Controls
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.Platform.Database

''' <summary>
''' Customers: the card with its two addresses through the create and modify controllers,
''' removal, the CSV lines of the export, and the address adapter round trip through the shared
''' AddressPanel.
''' </summary>
Public Class CustomerTests

    Public Sub New()
        ' Each test instance points the program at the test database before anything runs.
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub CreatesACustomerWithInvoiceAndPostageAddresses()
        Dim Controller As New CustomerCreateController
        Dim Key As Object() = Nothing
        ' The controller reports the new customer's primary key through SelectRequest. The test
        ' keeps it to find the saved row.
        AddHandler Controller.SelectRequest, Sub(PrimaryKey) Key = PrimaryKey

        Answer(Of CustomerForm)(AddressOf Controller.Create, Sub(Form)
                                                                 ' Values go in panel field order: Company, Name,
                                                                 ' Surname, Street, Zip, City, then the country code.
                                                                 ' The postage address has an empty company.
                                                                 Fill(Form.InvAddressPanel, "Firma s.r.o.", "Jan", "Novák", "Dlouhá 1", "11000", "Praha", "CZ")
                                                                 Fill(Form.PostAddressPanel, "", "Eva", "Nováková", "Krátká 2", "60200", "Brno", "DE")
                                                                 Form.txtEmail.Focus()
                                                                 Form.txtEmail.Text = "jan@firma.cz"
                                                                 Form.tsbOK.PerformClick()
                                                             End Sub)

        Using DB As New RalvaroContext
            Dim Customer = DB.Customer.Find(Key)
            Try
                Assert.Equal({"Firma s.r.o.", "Novák", "Praha", "CZ"}, {Customer.InvCompany, Customer.InvSurname, Customer.InvCity, Customer.InvCountryCode})
                Assert.Equal({"Eva", "Krátká 2", "60200", "DE"}, {Customer.PostName, Customer.PostStreet, Customer.PostZip, Customer.PostCountryCode})
                Assert.Equal("jan@firma.cz", Customer.Email)
            Finally
                ' The customer is removed in Finally, so a failed assertion still leaves no row
                ' behind.
                DB.Customer.Remove(Customer)
                DB.SaveChanges()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EditsAddressAndScore()
        Dim Id = NewCustomer()
        Dim Shown As String = Nothing
        Try
            Answer(Of CustomerForm)(AddressOf New CustomerModifyController(New Keys(Id)).Modify, Sub(Form)
                                                                                                    ' The city is read as the form shows it, before
                                                                                                    ' anything is changed, and the test expects the
                                                                                                    ' "Plzeň" that NewCustomer stored.
                                                                                                    Shown = Form.InvAddressPanel.Controls("CityTextBox").Text
                                                                                                    Form.PostAddressPanel.Controls("CityTextBox").Text = "Ostrava"
                                                                                                    Form.NegativeScoreMenuItem.PerformClick()
                                                                                                    Form.tsbOK.PerformClick()
                                                                                                End Sub)

            Using DB As New RalvaroContext
                Dim Customer = DB.Customer.Find(Id)
                Assert.Equal("Plzeň", Shown)
                ' Only the postage city changes to Ostrava, so this shows that the two panels
                ' write to separate fields.
                Assert.Equal({"Plzeň", "Ostrava"}, {Customer.InvCity, Customer.PostCity})
                Assert.Equal(Model.CustomerBase.ScoreType.Negative, Customer.Score)
            End Using
        Finally
            ' The SQL delete still works if the test failed early, and removes nothing if the row
            ' is already gone.
            Delete(Id)
        End Try
    End Sub

    <Fact>
    Public Sub RemovesTheSelectedCustomerFromTheGrid()
        Dim Id = NewCustomer()
        Try
            Using Window As New Form, Grid As New DataGridControl With {.Dock = DockStyle.Fill}
                Window.Controls.Add(Grid)
                Window.Show()
                TestDatabase.Settings.SearchEnabled = False
                Dim Controller As New Controllers.ViewController(Grid, False)
                Controller.Load("customer")
                ' The constraint limits the grid to this one customer, so NavigateFirst lands on
                ' it and the remove applies only to it.
                Controller.AddConstraint(New Constraint("Id = " & Id))
                Controller.NavigateFirst()
                Dim ToolBar = New Controllers.View.CustomerViewController(Grid.GridView).GetToolBar()

                ' The confirmation window that opens is answered Yes.
                Answer(Of Form)(Sub() ToolBar.Items("tsbRemove").PerformClick(), Sub(Question) Question.DialogResult = DialogResult.Yes)
                ' The hosting window must be enabled again once the removal finishes.
                Assert.True(Window.Enabled)
            End Using

            Using DB As New RalvaroContext
                Assert.Null(DB.Customer.Find(Id))
            End Using
        Finally
            ' If the grid already removed the customer, this delete affects zero rows.
            Delete(Id)
        End Try
    End Sub

    ''' <summary>
    ''' The card's list of orders opens again, with its toolbar, after it was closed.
    ''' </summary>
    <Fact>
    Public Sub OrdersListOpensASecondTime()
        Dim Id = NewCustomer()
        Try
            Using DB As New RalvaroContext
                Dim Controller As New Controllers.Form.Collection.Interim.Customer.SellCollectionFormController(DB)
                ' Each pass must open exactly one window, named "CollectionModifyForm`1", where
                ' the suffix is the generic arity. The second pass checks that closing the first
                ' window does not stop the list from opening again.
                For Each Time In {1, 2}
                    Assert.Equal({"CollectionModifyForm`1"}, TestDatabase.CloseWindows(Sub() Controller.ShowDialog(DB.Customer.Find(Id))))
                Next
            End Using
        Finally
            Delete(Id)
        End Try
    End Sub

    <Fact>
    Public Sub ExportsOneCsvLinePerCustomerWithBothAddresses()
        Using DB As New RalvaroContext
            ' The customer is never added to the context. Only DB.Country is read from the
            ' database.
            Dim Customer = New Factories.CustomerFactory().Create(DB)
            Customer.InvCompany = "Firma s.r.o."
            Customer.InvCity = "Brno"
            Customer.PostName = "Eva"
            Customer.PostSurname = "Nováková"
            Customer.PostCountry = DB.Country.Find("DE")

            ' With only InvCompany set, inv_full_name gives "Firma s.r.o.". post_full_name joins
            ' name and surname with a space into "Eva Nováková", and post_country gives the
            ' country's name, "Německo".
            Dim Content = Helpers.AdvancedGridViewHelper.ComposeCsvContent({Customer}, New Model.TemplateCsv With {.Content = "[inv_full_name];[inv_city];[post_full_name];[post_country]"}, DB)

            Assert.Equal("Firma s.r.o.;Brno;Eva Nováková;Německo" & vbNewLine, Content)
        End Using
    End Sub

    ''' <summary>
    ''' A customer without countries shows the Czech Republic; what the panel gives back lands
    ''' field for field in the other address.
    ''' </summary>
    <Fact>
    Public Sub AddressRoundTripsThroughThePanel()
        Dim Adapter As New Adapters.CustomerAddressViewModelAdapter
        Using DB As New RalvaroContext, Panel As New AddressPanel
            Dim Customer As New Customer With {.InvCompany = "Firma", .InvName = "Jan", .InvSurname = "Novák", .InvStreet = "Dlouhá 1", .InvZip = "30100", .InvCity = "Plzeň"}

            ' The invoice address has no country, yet the panel must come back with CZ selected.
            Panel.LoadViewModel(Adapter.GetViewModel(Customer, Adapters.CustomerAddressViewModelAdapter.AddressType.Invoice, DB))
            Adapter.SaveViewModel(Customer, Adapters.CustomerAddressViewModelAdapter.AddressType.Postage, Panel.SaveViewModel())

            Assert.Equal({"Firma", "Jan", "Novák", "Dlouhá 1", "30100", "Plzeň"}, {Customer.PostCompany, Customer.PostName, Customer.PostSurname, Customer.PostStreet, Customer.PostZip, Customer.PostCity})
            Assert.Equal("CZ", Customer.PostCountry.Code)
            ' Saving into the postage address leaves the invoice country untouched, so it is still
            ' Nothing.
            Assert.Null(Customer.InvCountry)
        End Using
    End Sub

    Private Shared Function NewCustomer() As Integer
        Using DB As New RalvaroContext
            Dim Customer = New Factories.CustomerFactory().Create(DB)
            Customer.InvCity = "Plzeň"
            Customer.PostCity = "Plzeň"
            DB.Customer.Add(Customer)
            DB.SaveChanges()
            ' Id holds the database key once SaveChanges has run.
            Return Customer.Id
        End Using
    End Function

    Private Shared Sub Delete(Id As Integer)
        Using DB As New RalvaroContext
            DB.Database.ExecuteSqlCommand("DELETE FROM customer WHERE Id = @p0", Id)
        End Using
    End Sub

    Private Shared Sub Fill(Panel As AddressPanel, ParamArray Values As String())
        ' Each field is paired with the value at the same index and written to the panel control
        ' named field name plus "TextBox". Passing fewer than seven values throws.
        For Each Field In {"Company", "Name", "Surname", "Street", "Zip", "City"}.Select(Function(Name, i) New With {Name, .Value = Values(i)})
            Panel.Controls(Field.Name & "TextBox").Text = Field.Value
        Next
        Dim Combo = DirectCast(Panel.Controls("CountryComboBox"), ComboBox)
        ' First throws if the combo offers no country with the given code.
        Combo.SelectedItem = Combo.Items.Cast(Of Country).First(Function(x) x.Code = Values(6))
    End Sub


End Class
