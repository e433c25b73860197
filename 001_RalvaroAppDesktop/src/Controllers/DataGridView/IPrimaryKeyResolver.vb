' Supplies a single primary key and a sequence of keys, each as an object array.
Namespace Controllers.DataGridView

    Friend Interface IPrimaryKeyResolver

        Function GetPrimaryKey() As Object()

        Function GetPrimaryKeyList() As IEnumerable(Of Object())

    End Interface

End Namespace
