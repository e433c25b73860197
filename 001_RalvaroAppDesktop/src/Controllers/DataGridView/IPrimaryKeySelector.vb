' Selects whatever matches the primary key passed in as an object array.
Namespace Controllers.DataGridView

    Friend Interface IPrimaryKeySelector

        Sub SelectPrimaryKey(ByVal ID As Object())

    End Interface

End Namespace
