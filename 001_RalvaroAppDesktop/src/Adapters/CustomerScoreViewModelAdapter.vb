' Turns a customer score into a coloured bullet bitmap taken from the app resources: green for
' positive, yellow for neutral and red for negative.
Namespace Adapters
  Friend Class CustomerScoreViewModelAdapter
#Region "Constants & Readonly"
    Private ReadOnly ScoreMapping As IDictionary(Of Model.CustomerBase.ScoreType, Bitmap) = New Dictionary(Of Model.CustomerBase.ScoreType, Bitmap) From {
      {Model.CustomerBase.ScoreType.Positive, My.Resources.bullet_green},
      {Model.CustomerBase.ScoreType.Neutral, My.Resources.bullet_yellow},
      {Model.CustomerBase.ScoreType.Negative, My.Resources.bullet_red}
    }
#End Region

#Region "Default"
    Sub New()
    End Sub
#End Region

#Region "Constructors"
#End Region

#Region "Functions"
    Public Function GetViewModel(ByVal Score As Model.CustomerBase.ScoreType) As Bitmap
      ' The dictionary indexer throws KeyNotFoundException for any score outside the three mapped
      ' values; it does not return Nothing.
      Return ScoreMapping(Score)
    End Function
#End Region

#Region "Functions - Events"
#End Region
  End Class
End Namespace
