Imports System.Data.Entity
Imports System.Data.SqlClient

Namespace Database
Friend Class ExecutionStrategy

  Public Shared Sub Execute(ByVal Action As Action)

    Const attemptsPerRound = 2

    Dim attemptsLeft As Integer = attemptsPerRound

    ' Two attempts per round; an exception is logged and consumes one attempt.
    Do While attemptsLeft > 0
      Try
        Action.Invoke()
        Exit Do

      Catch ex As Exception
        Console.WriteLine(ex.Message)
        attemptsLeft -= 1

        ' Prompt only when a round is used up; Yes starts another round of two, No rethrows the last exception.
        If (attemptsLeft = 0 AndAlso MessageBox.Show("Vyskytla se chyba při ukládání nové položky. Přejete si uložení opakovat?", "Chyba", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
          attemptsLeft = attemptsPerRound
        ElseIf attemptsLeft = 0 Then
          Throw
        End If
      End Try
    Loop
  End Sub

End Class
End Namespace
