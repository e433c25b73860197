''' <summary>
''' Exposes one settable Date property so dated entities can be handled uniformly.
''' </summary>
Public Interface IDate
    Property [Date] As Date
End Interface
