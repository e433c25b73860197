' Writes a Czech sentence describing what a sell action is set up to do. GetViewModel collects one
' phrase per configured step in a fixed order: document creation or mail, status change, printing,
' payment confirmation mail, then parcel. It then joins the phrases with GetIDsString, uppercases
' the first letter and adds a full stop. The helper functions supply the document type in
' accusative form, the combined create phrase and the combined print phrase. An action with no
' configured steps falls back to "Akce" followed by its id.
Namespace Adapters
  Friend Class SellActionTitleViewModelAdapter
#Region "Functions"
    Public Function GetViewModel(ByVal SellAction As Ralvaro.Platform.Database.SellAction) As String
      Dim value As String

      Dim parts As New List(Of String)

      ' Whether an invoice is created decides how the mail and cash payment are worded. With a
      ' mail template, they are listed as separate steps, and the cash payment is marked as
      ' happening only when the order is unpaid. Without a mail template, the invoice and cash
      ' payment merge into one "vytvořit" phrase.
      If SellAction.CreateInvoicePrefix IsNot Nothing Then
        If SellAction.SendMailTemplateId.HasValue Then
          parts.Add(String.Format("vytvořit {0}", GetInvoiceTypeTitle(SellAction.CreateInvoicePrefix)))
          parts.Add("odeslat email")
          If SellAction.CreateInvoiceCashPayment Then parts.Add("vytvořit hotovostní platbu, pokud objednávka ještě není zaplacená")

        Else
          parts.Add(String.Format("vytvořit {0}", GetCreateEverythingTitle(SellAction)))

        End If
      ElseIf SellAction.CreateInvoiceCashPayment Then
        parts.Add("vytvořit hotovostní platbu")
      ElseIf SellAction.SendMailTemplateId.HasValue Then
        ' The mail template's subject is shown in quotes, and the target address is added only
        ' when it is set.
        Dim mailTitle As String = String.Format("odeslat email ""{0}""", SellAction.SendMailTemplate.Subject)
        If Not String.IsNullOrEmpty(SellAction.SendMailAddress) Then mailTitle = String.Format("{0} na adresu {1}", mailTitle, SellAction.SendMailAddress)
        parts.Add(mailTitle)
      End If

      If SellAction.ChangeStatusId.HasValue Then parts.Add(String.Format("změnit stav na {0}", SellAction.ChangeStatus.Value))

      ' Or evaluates both conditions. Either template leads GetPrintTitle to list the invoice, the
      ' payment confirmation, or both.
      If SellAction.PrintInvoiceTemplateId.HasValue Or SellAction.PrintInvoiceCashPaymentTemplateId.HasValue Then parts.Add(String.Format("vytisknout {0}", GetPrintTitle(SellAction)))

      If SellAction.MailInvoiceCashPaymentTemplateId.HasValue Then parts.Add("odeslat potvrzení o platbě")

      If SellAction.CreateParcel Then parts.Add("vytvořit zásilku")

      If parts.Any Then
        Dim text As String = GetIDsString(parts)
        ' Only the first character is uppercased; the rest of the joined text keeps its case.
        value = String.Format("{0}{1}.", text.Substring(0, 1).ToUpper, text.Substring(1))
      Else
        value = String.Format("Akce {0}", SellAction.Id)
      End If

      Return value
    End Function

    ''' <summary>
    ''' Called only from the branch with no mail template, where the prefix is already known to be
    ''' set. For example, a Proforma prefix with a cash payment gives the parts "zálohovou fakturu"
    ''' and "hotovostní platbu".
    ''' </summary>
    Private Function GetCreateEverythingTitle(ByVal SellAction As Ralvaro.Platform.Database.SellAction) As String
      Dim parts As New List(Of String)
      If SellAction.CreateInvoicePrefix IsNot Nothing Then parts.Add(GetInvoiceTypeTitle(SellAction.CreateInvoicePrefix))
      If SellAction.CreateInvoiceCashPayment Then parts.Add("hotovostní platbu")
      Return GetIDsString(parts)
    End Function

    ''' <summary>
    ''' Gives the accusative form used after "vytvořit" or "vytisknout". Invoice and any unmapped
    ''' type read as "fakturu".
    ''' </summary>
    Private Function GetInvoiceTypeTitle(ByVal Prefix As Ralvaro.Model.InvoicePrefix) As String
      Dim value As String

      ' Prefix must not be Nothing. The creation branch checks it first, and GetPrintTitle uses
      ' "fakturu" in its place.
      Select Case Prefix.Type
        Case Ralvaro.Model.InvoiceType.Proforma : value = "zálohovou fakturu"
        Case Ralvaro.Model.InvoiceType.Credit : value = "dobropis"
        Case Ralvaro.Model.InvoiceType.Tax : value = "daňový doklad"
        Case Else : value = "fakturu"
      End Select

      Return value
    End Function

    ''' <summary>
    ''' Printing with no invoice prefix still reads "fakturu", the same as the Case Else default.
    ''' For example, both templates set with no prefix give "fakturu" and "potvrzení o platbě".
    ''' </summary>
    Private Function GetPrintTitle(ByVal SellAction As Ralvaro.Platform.Database.SellAction) As String
      Dim parts As New List(Of String)
      If SellAction.PrintInvoiceTemplateId.HasValue Then parts.Add(If(SellAction.CreateInvoicePrefix Is Nothing, "fakturu", GetInvoiceTypeTitle(SellAction.CreateInvoicePrefix)))
      If SellAction.PrintInvoiceCashPaymentTemplateId.HasValue Then parts.Add("potvrzení o platbě")
      Return GetIDsString(parts)
    End Function
#End Region
  End Class
End Namespace
