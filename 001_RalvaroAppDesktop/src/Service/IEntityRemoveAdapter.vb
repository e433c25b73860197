' Removes entities given a batch of primary keys, each an object array.
Namespace Service

    Friend Interface IEntityRemoveAdapter

        Sub Remove(ByVal KeyCollection As IEnumerable(Of Object()))

    End Interface

End Namespace
