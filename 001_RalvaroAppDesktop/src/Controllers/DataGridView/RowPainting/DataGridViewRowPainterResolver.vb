Imports Ralvaro.App.Desktop.Adapters

Namespace Controllers.DataGridView.RowPainting

    ''' <summary>
    ''' Gives the painter of a view's rows: the action flag in the Id cell, the mail icon beside the
    ''' mail count and the customer's score bullet beside the name.
    ''' </summary>
    Friend Class DataGridViewRowPainterResolver

        ''' <summary>
        ''' One image instance serves every row: GetFlag returns this same object for each row whose
        ''' ActionCount is above zero.
        ''' </summary>
        Private ReadOnly Flag As Image = My.Resources.flag
        Private ReadOnly Mail As Image = My.Resources.mail_16x16
        ''' <summary>
        ''' Turns a customer score into the bullet image. The sell and customer views both use it
        ''' through GetScore.
        ''' </summary>
        Private ReadOnly ScoreAdapter As New CustomerScoreViewModelAdapter

        ''' <summary>
        ''' Each painter here is built once, in the constructor, and is then reused for every row of
        ''' its view.
        ''' </summary>
        Private ReadOnly Mapping As IDictionary(Of String, IDataGridViewRowPainter)

        Public Sub New()
            ' The sell view paints three cells: the flag in Id from ActionCount, the mail icon in
            ' MailCount from the data column of the same name, and the score bullet in Customer
            ' from CustomerScore. The customer view takes its score from Score instead.
            Mapping = New Dictionary(Of String, IDataGridViewRowPainter) From {
                {"sell", New CellImageRowPainter(Rule("Id", "ActionCount", AddressOf GetFlag), Rule("MailCount", "MailCount", AddressOf GetMail), Rule("Customer", "CustomerScore", AddressOf GetScore))},
                {"product", New CellImageRowPainter(Rule("Id", "ActionCount", AddressOf GetFlag))},
                {"customer", New CellImageRowPainter(Rule("InvFullName", "Score", AddressOf GetScore))}
            }
        End Sub

        ''' <summary>
        ''' Views without a painter give Nothing.
        ''' </summary>
        Public Function Resolve(ViewId As String) As IDataGridViewRowPainter
            ' Any view id other than sell, product or customer falls through to Nothing.
            If Mapping.ContainsKey(ViewId) Then
                Return Mapping(ViewId)
            End If

            Return Nothing
        End Function

        ''' <summary>
        ''' Packs grid column, data column and image function into the tuple shape that
        ''' CellImageRowPainter reads as Item1, Item2 and Item3.
        ''' </summary>
        Private Shared Function Rule(Column As String, Source As String, Image As Func(Of Object, Image)) As Tuple(Of String, String, Func(Of Object, Image))
            Return Tuple.Create(Column, Source, Image)
        End Function

        ''' <summary>
        ''' CellImageRowPainter filters out DBNull before this runs. An ActionCount of 3 gives the
        ''' flag; 0 gives Nothing, and then the cell's image is left as it was.
        ''' </summary>
        Private Function GetFlag(Value As Object) As Image
            Return If(Convert.ToInt32(Value) > 0, Flag, Nothing)
        End Function

        Private Function GetMail(Value As Object) As Image
            Return If(Convert.ToInt32(Value) > 0, Mail, Nothing)
        End Function

        ''' <summary>
        ''' The number is cast to ScoreType and the adapter picks the bullet. For example, a stored
        ''' value of 2 becomes ScoreType member 2.
        ''' </summary>
        Private Function GetScore(Value As Object) As Image
            Return ScoreAdapter.GetViewModel(CType(Convert.ToInt32(Value), Ralvaro.Model.CustomerBase.ScoreType))
        End Function

    End Class

End Namespace
