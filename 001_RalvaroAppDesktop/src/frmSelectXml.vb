' Lets the user pick an XSLT template scoped to one view, or choose not to transform at all, and
' shows a count passed in by the caller. After the dialog closes, the caller reads IsTransformUsed
' and GetSelectedEntity. The checkbox state is kept in user settings between openings.
Imports Ralvaro.Model

Public Class frmSelectXml

    Public Sub New(ByVal ViewName As String, ByVal Database As Ralvaro.Model.Context, ByVal Count As Integer)
        InitializeComponent()
        lblCount.Text = Count
        ckbTransform.Checked = My.Settings.frmSelectXmlChecked
        ' Only templates whose Scope equals ViewName are listed, ordered by Title.
        lbItems.DataSource = (From TemplateXml In Database.TemplateXslt Where TemplateXml.Scope = ViewName Order By TemplateXml.Title).ToList
    End Sub

    Public Function IsTransformUsed() As Boolean
        Return ckbTransform.Checked
    End Function

    Public Function GetSelectedEntity() As Object
        If ckbTransform.Checked Then
            ' Returns Nothing when the list is empty.
            Return lbItems.SelectedItem
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Double-clicking an item confirms the dialog just as OK does.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click, lbItems.DoubleClick
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub ckbTransform_CheckedChanged(sender As Object, e As EventArgs) Handles ckbTransform.CheckedChanged
        lbItems.Enabled = ckbTransform.Checked
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saved on every close, including cancel.
        My.Settings.frmSelectXmlChecked = ckbTransform.Checked
    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub
End Class
