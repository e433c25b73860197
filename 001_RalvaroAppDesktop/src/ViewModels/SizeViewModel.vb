Imports Ralvaro.Model

Namespace ViewModels
    Public Class SizeViewModel

        ''' <summary>
        ''' Width, height and depth have no unit of their own and are read together with Unit.
        ''' </summary>
        Public Property Width As Decimal
        Public Property Height As Decimal
        Public Property Depth As Decimal
        Public Property Unit As SizeUnitType

    End Class
End Namespace
