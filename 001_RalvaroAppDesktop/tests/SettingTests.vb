Imports Ralvaro.App.Desktop
Imports Ralvaro.App.Desktop.Forms
Imports Ralvaro.App.Desktop.Forms.Setting

''' <summary>
''' The settings window: each tree node shows its panel, and OK saves what the panels
''' changed on the setting row and in their lists.
''' </summary>
Public Class SettingTests

    ''' <summary>
    ''' xUnit makes a new instance of the class for each test, so TestDatabase.Use runs before every
    ''' test body that follows.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' Shows the node's panel with the windows of its controls made, as on screen: the tree raises
    ''' AfterSelect and the bindings write only then.
    ''' </summary>
    Private Shared Function Open(Form As SettingForm, Node As String) As Control
        ' The form and its current controls get their handles before SelectTab, so the tree
        ' already has a window when the node is selected and can raise AfterSelect.
        CreateHandles(Form)
        Form.SelectTab(Node)
        ' The panel that the selection put into Panel2 is new, so its controls need handles of
        ' their own before the tests write to their bindings.
        CreateHandles(Form.SettingSplitContainer.Panel2)
        ' Only Panel2's first control is returned. For the "main" node this is a Label, as
        ' EveryNodeOpensItsPanel checks.
        Return Form.SettingSplitContainer.Panel2.Controls(0)
    End Function

    Private Shared Sub CreateHandles(Control As Control)
        ' Reading Handle creates the window. ToString only discards the value. The recursion then
        ' goes depth first, giving each parent its handle before its children.
        Control.Handle.ToString()
        For Each Child As Control In Control.Controls
            CreateHandles(Child)
        Next
    End Sub

    ''' <summary>
    ''' Clicks the toolbar button Name inside Parent; a dialog it opens is handed to Inspect, which
    ''' fills it in, and then closes with OK.
    ''' </summary>
    Private Shared Sub Click(Parent As Control, Name As String, Inspect As Action(Of Form))
        Dim Item = Find(Parent, Name)
        ' A split button's main part raises ButtonClick, which PerformButtonClick triggers.
        ' PerformClick would raise only Click.
        TestDatabase.CloseWindows(Sub() If TypeOf Item Is ToolStripSplitButton Then DirectCast(Item, ToolStripSplitButton).PerformButtonClick() Else Item.PerformClick(),
                                  Sub(Window)
                                      Inspect(Window)
                                      ' Setting DialogResult on a modal form closes it with that
                                      ' result, so the opener sees OK and keeps what Inspect
                                      ' entered.
                                      Window.DialogResult = DialogResult.OK
                                  End Sub)
    End Sub

    ''' <summary>
    ''' The first toolbar item called Name inside Parent, its children searched in order.
    ''' </summary>
    Private Shared Function Find(Parent As Control, Name As String) As ToolStripItem
        ' Toolbar items are not controls, so at a ToolStrip the search turns to Items and goes no
        ' deeper. Drop-down items inside those items are not searched.
        If TypeOf Parent Is ToolStrip Then Return DirectCast(Parent, ToolStrip).Items.Cast(Of ToolStripItem).FirstOrDefault(Function(x) x.Name = Name)
        ' Select is lazy, so FirstOrDefault stops at the first child subtree that yields an item.
        ' The result is Nothing when no item matches.
        Return Parent.Controls.Cast(Of Control).Select(Function(x) Find(x, Name)).FirstOrDefault(Function(x) x IsNot Nothing)
    End Function

    ''' <summary>
    ''' Picks an item as the user does: the bound value is written when the combo is left.
    ''' </summary>
    Private Shared Sub Pick(Combo As ComboBox, Index As Integer)
        Combo.SelectedIndex = Index
        ' Setting SelectedIndex alone leaves the source unchanged. WriteValue pushes the value
        ' through the first binding at once, so the combo's value binding must come first.
        Combo.DataBindings(0).WriteValue()
    End Sub

    <Fact>
    Public Sub EveryNodeOpensItsPanel()
        ' One form serves every node, so each Open replaces the panel that the previous node
        ' showed.
        Using Form As New SettingForm
            For Each Node In {"view", "email", "csv", "xml", "print", "owner", "invoice", "buy", "sell", "payment", "servis_customer", "servis_dealer", "parcel", "product", "shop_aukro", "shop", "external"}
                ' Node is passed as the message, so a failure names the node whose panel was not a
                ' UserControl.
                Assert.True(TypeOf Open(Form, Node) Is UserControl, Node)
            Next
            Assert.IsType(Of Label)(Open(Form, "main"))
        End Using
    End Sub

    <Fact>
    Public Sub OkSavesThePanelsFieldsOnTheSettingRow()
        Using DB As New RalvaroContext
            ' Copies of the setting row and the Aukro settings are taken before the form changes
            ' them. Finally writes them back, so later tests see the seed values.
            DB.Database.ExecuteSqlCommand("CREATE TEMPORARY TABLE setting_saved AS SELECT * FROM setting; CREATE TEMPORARY TABLE aukro_saved AS SELECT * FROM integration_aukro_setting")
            Try
                Using Form As New SettingForm
                    ' The asserts below expect item 0 here to store 1, and item 1 of the Aukro
                    ' combo to store 2.
                    Pick(DirectCast(Open(Form, "sell"), SellPanel).cbOrderCompletePostpay, 0)
                    ' Unlike the combos that go through Pick, this one only gets SelectedIndex.
                    ' The assert still expects Gram on the row.
                    DirectCast(Open(Form, "parcel"), ParcelPanel).WeightUnitComboBox.SelectedIndex = 0
                    DirectCast(Open(Form, "product"), ProductPanel).DescriptionTemplateTextBox.Text = "Popis [title]"
                    DirectCast(Open(Form, "view"), ViewPanel).PageSizeTextBox.Text = "25"
                    Pick(DirectCast(Open(Form, "shop_aukro"), ShopAukroPanel).cbOrderStateNewItem, 1)
                    DirectCast(Open(Form, "invoice"), InvoicePanel).ProformaPercentTextBox.Text = "50"
                    With DirectCast(Open(Form, "email"), EmailPanel)
                        .cbBccAllowed.Checked = True
                        .txtBcc.Text = "kopie@example.cz"
                    End With
                    ' An empty result means pressing OK opened no window, such as an error
                    ' message, before saving.
                    Assert.Empty(TestDatabase.CloseWindows(Sub() Form.tsbOK.PerformClick()))
                    Assert.Equal(DialogResult.OK, Form.DialogResult)
                End Using

                Using Check As New RalvaroContext
                    ' A new context reads what was stored, not the entities cached by the form's
                    ' own context.
                    Dim Setting = Check.Setting.First
                    Assert.Equal(1S, Setting.OrderCompletePostpay)
                    Assert.Equal(Ralvaro.Model.WeightUnitType.Gram, Setting.ParcelDefaultWeightUnit)
                    Assert.Equal("Popis [title]", Setting.ProductDescriptionTemplate)
                    Assert.Equal(25, Setting.ViewPageSize)
                    Assert.Equal(50S, Setting.InvoiceProformaPercent)
                    Assert.Equal("kopie@example.cz", Setting.MailBcc)
                    ' The Aukro state is kept in integration_aukro_setting rather than on the
                    ' setting row, which is why that table has its own copy.
                    Assert.Equal(2S, Check.IntegrationAukroSetting.First.IdOrderStatusNewItem)
                End Using
            Finally
                ' Deleting the rows and reinserting them from the copies restores every column at
                ' once, whichever panel changed it.
                DB.Database.ExecuteSqlCommand("DELETE FROM setting; INSERT INTO setting SELECT * FROM setting_saved; DELETE FROM integration_aukro_setting; INSERT INTO integration_aukro_setting SELECT * FROM aukro_saved")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OkSavesWhatTheListsAdd()
        Try
            Using Form As New SettingForm
                ' The search starts at StatusListControl, so its AddButton is found rather than
                ' any other AddButton on the sell panel. The assert shows the form's Title stored
                ' as the status's Value.
                Click(DirectCast(Open(Form, "sell"), SellPanel).StatusListControl, "AddButton", Sub(Window) DirectCast(Window, Sell.StatusForm).ViewModel.Title = "Testovací stav")
                Click(Open(Form, "payment"), "AddButton", Sub(Window)
                                                              DirectCast(DirectCast(Window, BindingForm).DataSource, Ralvaro.Model.BankAccount).Name = "Testovací účet"
                                                              ' The DataSource is edited directly, bypassing the
                                                              ' controls. ResetBinding refreshes the controls so
                                                              ' they show those values when OK closes the dialog.
                                                              DirectCast(Window, BindingForm).ResetBinding()
                                                          End Sub)
                Click(Open(Form, "email"), "tsbAdd", Sub(Window)
                                                         Dim Template = DirectCast(DirectCast(Window, BindingForm).DataSource, Ralvaro.Model.TemplateEmail)
                                                         Template.Title = "Testovací šablona"
                                                         ' The View is taken from the dialog's own context.
                                                         ' The assert then finds the template with Scope
                                                         ' "sell".
                                                         Template.View = DirectCast(Window, BindingForm).Database.View.Find("sell")
                                                         DirectCast(Window, BindingForm).ResetBinding()
                                                     End Sub)
                Click(Open(Form, "print"), "AddButton", Sub(Window)
                                                            Dim Template = DirectCast(DirectCast(Window, BindingForm).DataSource, Ralvaro.Platform.Database.DocumentTemplate)
                                                            Template.Title = "Testovací formulář"
                                                            Template.Scope = "sell"
                                                            DirectCast(Window, BindingForm).ResetBinding()
                                                        End Sub)
                ' The csv add opens no dialog, so Inspect is Nothing. The new entry is then titled
                ' in the panel itself.
                Click(Open(Form, "csv"), "tsbAdd", Nothing)
                DirectCast(Open(Form, "csv"), pnlSettingCsv).txtTitle.Text = "Testovací CSV"
                ' WriteValue pushes the title into the new entry before OK, as leaving the box
                ' would.
                DirectCast(Open(Form, "csv"), pnlSettingCsv).txtTitle.DataBindings(0).WriteValue()
                Assert.Empty(TestDatabase.CloseWindows(Sub() Form.tsbOK.PerformClick()))
            End Using

            Using Check As New RalvaroContext
                Assert.True(Check.SellStatus.Any(Function(x) x.Value = "Testovací stav"))
                Assert.True(Check.BankAccount.Any(Function(x) x.Name = "Testovací účet"))
                Assert.True(Check.TemplateEmail.Any(Function(x) x.Title = "Testovací šablona" AndAlso x.Scope = "sell"))
                Assert.True(Check.DocumentTemplate.Any(Function(x) x.Title = "Testovací formulář"))
                Assert.True(Check.TemplateCsv.Any(Function(x) x.Title = "Testovací CSV"))
            End Using
        Finally
            Using DB As New RalvaroContext
                DB.Database.ExecuteSqlCommand("DELETE FROM sell_status WHERE Value = 'Testovací stav'; DELETE FROM bank_account WHERE Name = 'Testovací účet'; DELETE FROM document_template WHERE Title = 'Testovací formulář'")
                ' The template_email and template_csv rows share their template's Id, so they are
                ' deleted before the template rows they point to.
                DB.Database.ExecuteSqlCommand("DELETE FROM template_email WHERE Id IN (SELECT Id FROM template WHERE Title = 'Testovací šablona'); DELETE FROM template_csv WHERE Id IN (SELECT Id FROM template WHERE Title = 'Testovací CSV'); DELETE FROM template WHERE Title IN ('Testovací šablona', 'Testovací CSV')")
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' Ticking the attachment of an e-mail template whose scope has no document template leaves it
    ''' without an attachment.
    ''' </summary>
    <Fact>
    Public Sub AttachmentNeedsADocumentTemplateOfTheScope()
        Try
            Using Form As New SettingForm
                Dim Add = Find(Open(Form, "email"), "tsbAdd")
                Dim Seen = TestDatabase.CloseWindows(Sub() Add.PerformClick(),
                                                     Sub(Window)
                                                         ' Only the template form is filled in. Seen then
                                                         ' shows whether any other window, such as a message,
                                                         ' appeared.
                                                         If Not TypeOf Window Is Template.EmailTemplateForm Then Return
                                                         DirectCast(DirectCast(Window, BindingForm).DataSource, Ralvaro.Model.TemplateEmail).Title = "Testovací příloha"
                                                         DirectCast(Window, BindingForm).ResetBinding()
                                                         With DirectCast(Window.Controls.Find("ScopeComboBox", True).Single(), ComboBox)
                                                             ' "customer" is picked as the scope, so ticking the
                                                             ' attachment has no document template to attach.
                                                             .SelectedItem = .Items.Cast(Of Ralvaro.Model.View).Single(Function(x) x.Id = "customer")
                                                         End With
                                                         DirectCast(Window.Controls.Find("AttachmentCheckBox", True).Single(), CheckBox).Checked = True
                                                         Window.DialogResult = DialogResult.OK
                                                     End Sub)
                ' Only the template form appeared, so ticking the box raised no message.
                Assert.Equal({"EmailTemplateForm"}, Seen)
                Assert.Empty(TestDatabase.CloseWindows(Sub() Form.tsbOK.PerformClick()))
            End Using

            Using Check As New RalvaroContext
                Assert.Null(Check.TemplateEmail.Single(Function(x) x.Title = "Testovací příloha").AttachmentTemplate)
            End Using
        Finally
            Using DB As New RalvaroContext
                DB.Database.ExecuteSqlCommand("DELETE FROM template_email WHERE Id IN (SELECT Id FROM template WHERE Title = 'Testovací příloha'); DELETE FROM template WHERE Title = 'Testovací příloha'")
            End Using
        End Try
    End Sub

    ''' <summary>
    ''' Two mail templates added one after the other, before saving, get different sequence numbers.
    ''' </summary>
    <Fact>
    Public Sub MailTemplatesAddedTogetherGetTheirOwnSequence()
        ' OK is never pressed and only the form context's Local entries are inspected, so nothing
        ' reaches the database and no cleanup is needed.
        Using Form As New SettingForm
            For Each Title In {"Testovací šablona 1", "Testovací šablona 2"}
                Click(Open(Form, "email"), "tsbAdd", Sub(Window)
                                                         Dim Template = DirectCast(DirectCast(Window, BindingForm).DataSource, Ralvaro.Model.TemplateEmail)
                                                         Template.Title = Title
                                                         Template.View = DirectCast(Window, BindingForm).Database.View.Find("sell")
                                                         DirectCast(Window, BindingForm).ResetBinding()
                                                     End Sub)
            Next

            Dim Added = Form.DB.TemplateEmail.Local.Where(Function(x) {"Testovací šablona 1", "Testovací šablona 2"}.Contains(x.Title)).ToList()
            ' Two distinct values show that the second template's sequence took the first, still
            ' unsaved one into account.
            Assert.Equal(2, Added.Select(Function(x) x.Sequence).Distinct().Count())
        End Using
    End Sub

    ''' <summary>
    ''' A double click on an invoice series in use opens no edit dialog, as its Upravit button is
    ''' disabled.
    ''' </summary>
    <Fact>
    Public Sub SeriesInUseDoesNotOpenOnDoubleClick()
        ' The invoice made here puts the FV series into use. Finally deletes it again.
        Dim Key = InvoiceTests.NewInvoice()
        Try
            Using Form As New SettingForm
                Dim List = DirectCast(Open(Form, "invoice").Controls.Find("PrefixListView", True).Single(), ListView)
                List.Items.Cast(Of ListViewItem).Single(Function(x) x.Text = "FV").Selected = True
                ' OnMouseDoubleClick is not public, so it is invoked through reflection to raise
                ' the event as a real double click would.
                Dim DoubleClick = GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

                ' The arguments describe a left double click, with a click count of 2 at 0,0. An
                ' empty result means no edit dialog opened.
                Assert.Empty(TestDatabase.CloseWindows(Sub() DoubleClick.Invoke(List, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})))
            End Using
        Finally
            InvoiceTests.Delete(Key)
        End Try
    End Sub

    ''' <summary>
    ''' Smazat with no status selected says so and leaves the list as it is.
    ''' </summary>
    <Fact>
    Public Sub RemoveWithNothingSelectedOnlySaysSo()
        Using Form As New SettingForm
            Dim Panel = Open(Form, "buy")
            Dim List = DirectCast(Panel.Controls.Find("ListBox", True).Single(), ListBox)
            Dim Count = List.Items.Count
            ' An index of -1 clears the selection, so the remove has nothing to act on.
            List.SelectedIndex = -1

            ' Exactly one window appears, the message, and the item count is then unchanged.
            Assert.Single(TestDatabase.CloseWindows(Sub() Find(Panel, "RemoveButton").PerformClick()))
            Assert.Equal(Count, List.Items.Count)
        End Using
    End Sub

End Class
