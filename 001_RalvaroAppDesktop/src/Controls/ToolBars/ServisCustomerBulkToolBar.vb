Namespace Controls.ToolBars
''' <summary>
''' Toolbar over the bulk list of customer service complaints. It performs no action itself: each
''' item's click is only passed on as an event for the hosting screen to handle. The sender is
''' dropped and only the click's EventArgs is forwarded, so a handler can tell items apart only by
''' which event it subscribed to. When nothing is subscribed, RaiseEvent does nothing and the click
''' has no effect. The menu item names do not match their events: ParcelBarcodeButton raises
''' ParcelAddCodeButtonClicked, and ParcelModifyButton raises ParcelDisplayButtonClicked. Keep these
''' pairings when renaming items or events, because hosting screens subscribe by event name.
''' </summary>
Friend Class ServisCustomerBulkToolBar

#Region "Events"

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko novy.
    ''' </summary>
    ''' <param name="e">Parametry události.</param>
    Public Event CreateButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko opravit.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event EditButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko odstranit.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event RemoveButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko vyřídit.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event CompletionButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko export do CSV.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event ExportButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko poslat email.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event MailButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko tisk.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event PrintButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko přidat zásilku.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event ParcelCreateButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko přidat čárový kód z zásilce.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event ParcelAddCodeButtonClicked(ByVal e As EventArgs)

    ''' <summary>
    ''' Definuje událost procedury pro reakci na kliknutí na tlačítko zobrazit zásilky.
    ''' </summary>
    ''' <param name="e">Parametr události.</param>
    Public Event ParcelDisplayButtonClicked(ByVal e As EventArgs)

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Vytvoří instanci třídy a provede inicializaci komponent ovládacího prvku.
    ''' </summary>
    Public Sub New()
        ' The base ToolStrip is constructed first, so its Items collection exists before
        ' InitializeComponent adds the buttons to it. InitializeComponent must run on every
        ' instance. The click handlers use Handles clauses on WithEvents fields, and they are
        ' attached only when InitializeComponent assigns those fields. Without that call the
        ' toolbar stays empty and none of its events is ever raised.
        MyBase.New()

        ' Inicializace komponent voládacího prvku.
        InitializeComponent()

    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko nová.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub tsbAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAdd.Click
        ' Vyvolání události.
        RaiseEvent CreateButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko opravit.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub tsbEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEdit.Click
        ' Vyvolání události.
        RaiseEvent EditButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko odstranit.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub tsbRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRemove.Click
        ' Vyvolání události.
        RaiseEvent RemoveButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko tisk.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub tsbPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrint.Click
        ' Vyvolání události.
        RaiseEvent PrintButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko odeslat email.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub tsbEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEmail.Click
        ' Vyvolání události.
        RaiseEvent MailButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko vyřídit.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub tsbComplete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbComplete.Click
        ' Vyvolání události.
        RaiseEvent CompletionButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko export do CSV.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub tsbExportCsv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExportCsv.Click
        ' Vyvolání události.
        RaiseEvent ExportButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko přidat zásilku.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub ParcelCreateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ParcelCreateButton.Click
        ' Vyvolání události.
        RaiseEvent ParcelCreateButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko přidat čárový kód k zásilce.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub ParcelBarcodeButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ParcelBarcodeButton.Click
        ' Vyvolání události.
        RaiseEvent ParcelAddCodeButtonClicked(e)

    End Sub

    ''' <summary>
    ''' Zpracuje událost kliknutí na tlačítko zobrazit zásilky.
    ''' </summary>
    ''' <param name="sender">Objekt, který vyvolal událost.</param>
    ''' <param name="e">Informace o události.</param>
    Private Sub ParcelModifyButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ParcelModifyButton.Click
        ' Vyvolání události.
        RaiseEvent ParcelDisplayButtonClicked(e)

    End Sub

#End Region

End Class
End Namespace
