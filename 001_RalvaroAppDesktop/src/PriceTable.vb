''' <summary>
'''     Ovldac prvek pro evidenci cen jedn poloky ve 3 sazbch DPH
''' </summary>
<System.ComponentModel.Designer(GetType(PriceTableDesigner))> _
Friend Class PriceTable
    ''' <summary>
    ''' Cleared while a handler writes into the sibling boxes, so their TextChanged handlers return
    ''' at once instead of recalculating this row again.
    ''' </summary>
    Private AllowUpdate As Boolean = True

    ''' <summary>
    '''     Konstruktor prvku
    ''' </summary>
    Public Sub New()
        ' Toto volan c vye pro nvrhle ovldacch prvk Windows Form.
        InitializeComponent()

        ' Do pole pdat kvl
        RateCoefficient.Add(10, 0.0909D)
        ' Each coefficient is the VAT share of a gross price, rate/(100+rate) to four places. They
        ' are looked up by the rate stored in each box's Tag.
        RateCoefficient.Add(15, 0.1304D)
        RateCoefficient.Add(21, 0.1736D)

    End Sub

    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, specified As BoundsSpecified)
        ' The height is pinned to 73: a 13-pixel header row plus three 20-pixel rate rows. Only
        ' the width follows the caller.
        MyBase.SetBoundsCore(x, y, width, 73, specified)
    End Sub

#Region "Events"

    ''' <summary>
    '''     Udlost: Zmna celkov ceny
    ''' </summary>
    ''' <param name="Sender">Odesltel</param>
    ''' <param name="Total">Celkov cena</param>
    Public Event TotalChanged(Sender As PriceTable, Total As Decimal)

#End Region

#Region "Methods"

    ''' <summary>
    '''     Nadvzn kalkulan koefcienty sazeb
    ''' </summary>
    Dim RateCoefficient As New Dictionary(Of Integer, Decimal)

#End Region

#Region "EventHandlers"

    Private Sub BaseTextBox_TextChanged(sender As Object, e As EventArgs) Handles BaseRate21TextBox.TextChanged, BaseRate15TextBox.TextChanged

        ' Nastala pmo zmna od uivatele?
        If Not AllowUpdate Then Return

        ' Zskat sazbu DPH
        Dim DPH As Integer = CType(CType(sender, Controls.DecimalTextBox).Tag, Integer)

        ' Zskat pole DPH a celkov kalkulace
        Dim DPHControl = Controls.Find("VatRate" & DPH & "TextBox", True)
        ' Searches nested controls because the boxes sit inside TableLayoutPanel1, not directly on
        ' this control. The name is built from the Tag, e.g. "TotalRate15TextBox".
        Dim TotalControl = Controls.Find("TotalRate" & DPH & "TextBox", True)

        If DPHControl.Any AndAlso TotalControl.Any Then

            Dim Vat = CType(DPHControl.First, Controls.DecimalTextBox)
            Dim Total = CType(TotalControl.First, Controls.DecimalTextBox)

            Dim Base = CType(sender, Controls.DecimalTextBox).Value
            ' Net 100 at 21 % gives VAT 21 and gross 121.
            Dim Dph_value = ((Base * DPH) / 100)

            AllowUpdate = False

            Vat.Value = Dph_value
            Total.Value = Base + Dph_value

            RaiseTotalChangedEvent()

            AllowUpdate = True

        End If

    End Sub

    Private Sub BaseRate0TextBox_TextChanged(sender As Object, e As EventArgs) Handles BaseRate0TextBox.TextChanged

        ' Nastala pmo zmna od uivatele?
        If Not AllowUpdate Then Return

        ' Zskat sazbu DPH
        Dim DPH As Integer = CType(CType(sender, Controls.DecimalTextBox).Tag, Integer)

        ' Zskat pole DPH a celkov kalkulace
        Dim TotalControl = Controls.Find("TotalRate" & DPH & "TextBox", True)

        If TotalControl.Any Then

            Dim Total = CType(TotalControl.First, Controls.DecimalTextBox)

            AllowUpdate = False

            ' At 0 % there is no VAT, so gross equals net.
            Total.Value = CType(sender, Controls.DecimalTextBox).Value

            RaiseTotalChangedEvent()

            AllowUpdate = True

        End If

    End Sub

    Private Sub VatTextBox_TextChanged(sender As Object, e As EventArgs) Handles VatRate21TextBox.TextChanged, VatRate15TextBox.TextChanged

        ' Nastala pmo zmna od uivatele?
        If Not AllowUpdate Then Return

        ' Zskat sazbu DPH
        Dim DPH As Integer = CType(CType(sender, Controls.DecimalTextBox).Tag, Integer)

        ' Zskat pole DPH a celkov kalkulace
        Dim BaseControl = Controls.Find("BaseRate" & DPH & "TextBox", True)
        Dim TotalControl = Controls.Find("TotalRate" & DPH & "TextBox", True)

        If BaseControl.Any AndAlso TotalControl.Any Then

            Dim Base = CType(BaseControl.First, Controls.DecimalTextBox)
            Dim Total = CType(TotalControl.First, Controls.DecimalTextBox)

            AllowUpdate = False

            Total.Value = Base.Value + CType(sender, Controls.DecimalTextBox).Value

            RaiseTotalChangedEvent()

            AllowUpdate = True

        End If

    End Sub

    Private Sub TotalTextBox_TextChanged(sender As Object, e As EventArgs) Handles TotalRate21TextBox.TextChanged, TotalRate15TextBox.TextChanged

        ' Nastala pmo zmna od uivatele?
        If Not AllowUpdate Then Return

        ' Zskat sazbu DPH
        Dim DPH As Integer = CType(CType(sender, Controls.DecimalTextBox).Tag, Integer)

        ' Zskat pole DPH a celkov kalkulace
        Dim BaseControl = Controls.Find("BaseRate" & DPH & "TextBox", True)
        Dim DphControl = Controls.Find("VatRate" & DPH & "TextBox", True)

        If BaseControl.Any AndAlso DphControl.Any Then

            Dim Base = CType(BaseControl.First, Controls.DecimalTextBox)
            Dim Vat = CType(DphControl.First, Controls.DecimalTextBox)

            Dim Total = CType(sender, Controls.DecimalTextBox).Value
            ' Gross 115 at 15 % gives VAT 115 × 0.1304 = 14.996 and net 100.004. A rate with no
            ' dictionary entry throws KeyNotFoundException here.
            Dim Vat_value = (Total * RateCoefficient(DPH))

            AllowUpdate = False

            Vat.Value = Vat_value
            Base.Value = Total - Vat_value

            RaiseTotalChangedEvent()

            AllowUpdate = True

        End If

    End Sub

    Private Sub TotalRate0TextBox_TextChanged(sender As Object, e As EventArgs) Handles TotalRate0TextBox.TextChanged

        ' Nastala pmo zmna od uivatele?
        If Not AllowUpdate Then Return

        ' Zskat sazbu DPH
        Dim DPH As Integer = CType(CType(sender, Controls.DecimalTextBox).Tag, Integer)

        ' Zskat pole DPH a celkov kalkulace
        Dim BaseControl = Controls.Find("BaseRate" & DPH & "TextBox", True)

        If BaseControl.Any Then

            Dim Base = CType(BaseControl.First, Controls.DecimalTextBox)
            AllowUpdate = False

            Base.Value = CType(sender, Controls.DecimalTextBox).Value

            RaiseTotalChangedEvent()
            AllowUpdate = True

        End If

    End Sub

    ''' <summary>
    '''     Vyvol udalost zmny celkov ceny
    ''' </summary>
    Private Sub RaiseTotalChangedEvent()

        ' Reports the sum of the three gross prices, read after this row has been updated.
        RaiseEvent TotalChanged(Me, TotalRate0TextBox.Value + TotalRate15TextBox.Value + TotalRate21TextBox.Value)

    End Sub

#End Region

End Class
