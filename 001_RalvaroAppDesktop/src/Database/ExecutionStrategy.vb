Imports System.Data.Entity
Imports System.Data.SqlClient

Namespace Database
Friend Class ExecutionStrategy

  Public Shared Sub Execute(ByVal Action As Action)

    Const defaultRetryCount = 2

    Dim maxRetryCount As Integer = defaultRetryCount

    ' Two attempts per round; an exception is logged and consumes one attempt.
    Do While maxRetryCount > 0
      Try
        Action.Invoke()
        Exit Do

      Catch ex As Exception
        Console.WriteLine(ex.Message)
        maxRetryCount -= 1

        ' Prompt only when a round is used up; Yes starts another round of two, No rethrows the last exception.
        If (maxRetryCount = 0 AndAlso MessageBox.Show("Vyskytla se chyba při ukládání nové položky. Přejete si uložení opakovat?", "Chyba", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
          maxRetryCount = defaultRetryCount
        ElseIf maxRetryCount = 0 Then
          Throw
        End If
      End Try
    Loop
  End Sub

End Class
End Namespace
