Namespace Tasks.Export.Parcel.CzechPost

    ''' <summary>
    ''' Typ zasilky.
    ''' </summary>
    Friend Enum EntryType

        ''' <summary>
        ''' Declaration order makes RegisteredLetter 0 and Above50kg 3.
        ''' </summary>
        RegisteredLetter

        ' Standardní.
        Standard

        ' Nadrozmerný.
        Above30kg

        ' Nadrozmerný (více než 50kg).
        Above50kg

    End Enum

End Namespace
