Option Strict On
Option Explicit On

Imports Ralvaro.Platform

Namespace My
    
    Partial Friend Class Application
        
        Private Shared _DefinitionRepository As New DefinitionRepository(Function() New RalvaroContext)
        Public Shared ReadOnly Property DefinitionRepository() As DefinitionRepository
            Get
                Return _DefinitionRepository
            End Get
        End Property
    End Class
End Namespace
