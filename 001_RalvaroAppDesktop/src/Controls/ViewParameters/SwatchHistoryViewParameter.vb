' Base class for read-only view parameters that show one text value in a label. Load writes the
' value from GetSelectedValue into the label, and Save deliberately does nothing, so edits are
' never written back. Subclasses supply Name and GetSelectedValue, and they can query through the
' stored context.
Namespace Controls.ViewParameters
    Friend MustInherit Class SwatchHistoryViewParameter
        Implements IViewParameter

        ''' <summary>
        ''' Kept for subclasses, which can use it to compute the value GetSelectedValue returns.
        ''' </summary>
        Protected _DB As Model.Context
        Protected _Control As Label

        '=============================================================================='
        Public ReadOnly Property Control As Control Implements IViewParameter.Control
            Get
                Return _Control
            End Get
        End Property

        '=============================================================================='
        Public MustOverride ReadOnly Property Name As String Implements IViewParameter.Name

        '=============================================================================='
        Public Sub Save() Implements IViewParameter.Save

        End Sub

        '=============================================================================='
        Public Sub Load() Implements IViewParameter.Load
            ' Every Load replaces the label text with a fresh value from the subclass.
            _Control.Text = GetSelectedValue()
        End Sub

        '=============================================================================='
        Protected MustOverride Function GetSelectedValue() As String

        '=============================================================================='
        Public Sub New(DB As RalvaroContext)
            _DB = DB

            ' The label gets 3 pixels of horizontal and 6 pixels of vertical margin.
            _Control = New Label With {.Margin = New Padding(3, 6, 3, 6)}
            ' Forces the label's window handle to be created now instead of when it is first
            ' shown.
            _Control.CreateControl()
        End Sub
    End Class
End Namespace
