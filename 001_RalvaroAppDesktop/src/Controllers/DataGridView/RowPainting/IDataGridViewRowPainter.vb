' Paints one DataGridViewRow per call, in whatever way the implementation decides.
Namespace Controllers.DataGridView.RowPainting

    Friend Interface IDataGridViewRowPainter

        Sub Paint(ByVal Row As DataGridViewRow)

    End Interface

End Namespace
