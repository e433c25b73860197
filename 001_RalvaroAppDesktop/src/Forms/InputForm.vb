Namespace Forms

    ''' <summary>
    ''' Asks for one line of text. Input holds the text after OK.
    ''' </summary>
    Public Class InputForm

        Public Sub New(Title As String, Prompt As String, DefaultValue As String, Multiline As Boolean)
            InitializeComponent()

            Text = Title
            PromptLabel.Text = Prompt
            InputTextBox.Text = DefaultValue
            If Multiline Then
                InputTextBox.Multiline = True
                ' Enter makes a new line in a multiline box, so it must not close the dialog.
                AcceptButton = Nothing
            End If
        End Sub

        Public ReadOnly Property Input As String
            Get
                Return InputTextBox.Text
            End Get
        End Property

        Private Sub InputForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
            InputTextBox.SelectAll()
            InputTextBox.Focus()
        End Sub

    End Class

End Namespace
