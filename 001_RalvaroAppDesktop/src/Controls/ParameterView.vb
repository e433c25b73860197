' Lays out editable parameters as a two-column table, with a text label in column 0 and the
' parameter's own editor control in column 1. Assigning Items rebuilds the table and calls Load on
' each parameter so its control shows current model data. Save later asks every parameter to copy
' its control's value back, so Items must be set before Save for edits to reach the models.
Namespace Controls
Friend Class ParameterView

    Sub New()
        Me.InitializeComponent()
    End Sub

    Private _Items As IList(Of IViewParameter)

    Public Property Items As IList(Of IViewParameter)
        Get
            Return Me._Items
        End Get
        Set(ByVal value As IList(Of IViewParameter))
            Me.SuspendLayout()
            Me._Items = value
            Me.Clear()
            Me.Table.RowCount = 1

            If Me._Items IsNot Nothing Then
                For Each Item In Me._Items
                    Me.Add(Item)
                    Item.Load()
                Next
            End If
            Me.ResumeLayout()
        End Set
    End Property

    ''' <summary>
    ''' Fills the last row, which is always kept empty, then appends a new empty row; with two
    ''' items, rows 0 and 1 hold them and RowCount ends at 3.
    ''' </summary>
    Private Sub Add(ByVal Parameter As IViewParameter)
        Dim Label As New Label() With {.Anchor = AnchorStyles.Right Or AnchorStyles.Top, .AutoSize = True, .Margin = New Padding(3, 6, 3, 6), .Size = New Size(39, 13), .Text = Parameter.Name}

        Me.Table.Controls.Add(Label, 0, Me.Table.RowCount - 1)
        Me.Table.Controls.Add(Parameter.Control, 1, Me.Table.RowCount - 1)
        Me.Table.RowCount += 1

        Me.Table.RowStyles.Add(New RowStyle())

    End Sub

    Private Sub Clear()

        ' Only the labels are disposed, because this class creates them; the editor controls in
        ' column 1 belong to the parameter objects and are only removed.
        Dim Labels As New List(Of Control)
        For Each C As Control In Me.Table.Controls
            If Me.Table.GetColumn(C) = 0 Then Labels.Add(C)
        Next
        Me.Table.Controls.Clear()
        For Each C In Labels
            C.Dispose()
        Next
        Me.Table.RowStyles.Clear()
        Me.Table.RowCount = 1
        Me.Table.RowStyles.Add(New RowStyle())
    End Sub

    Public Sub Save()
        If Me.Items IsNot Nothing Then
            For Each Item In Me.Items
                Item.Save()
            Next
        End If
    End Sub

End Class
End Namespace
