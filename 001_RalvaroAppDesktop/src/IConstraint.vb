''' <summary>
''' SQL omezeni pri vyhledavani.
''' </summary>
Public Interface IConstraint

    ''' <summary>
    ''' Returns the constraint as SQL text for the search query.
    ''' </summary>
    Function ToSQL() As String

End Interface
