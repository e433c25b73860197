' Modal list picker filled from a Specification. The constructor binds the entries to lbItems, and
' GetSelectedEntity shows the dialog and returns the selection only on OK. The generic overload
' skips the dialog when the result has exactly one item. After the settings dialog is accepted,
' the settings button reloads the entries and keeps the selected index where it still fits.
Option Strict On

Imports Ralvaro.App.Extension
Imports Ralvaro.App.Desktop.Forms.Select
Class frmSelectListSpecification

    Private Specification As Specification

    Private Sub tsbOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOK.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tsbCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Me_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the size to SelectFormSize on every close, whether the dialog was accepted or
        ' cancelled.
        My.Settings.SelectFormSize = Me.Size
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Return
                tsbOK.PerformClick()
            Case Keys.Escape
                tsbCancel.PerformClick()
        End Select
    End Sub

    Public Sub New(ByVal Specification As Specification)

        ' Toto volání je vyžadováno návrhářem.
        InitializeComponent()

        ' Přidejte libovolný inicializační kód za voláním InitializeComponent().
        Me.Text = Specification.Title
        Me.Specification = Specification

        ' Naplnit seznam
        lbItems.DataSource = Specification.GetEntries
        ' DisplayMember names the property of each entry that the list shows.
        lbItems.DisplayMember = Specification.Display
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Public Function GetSelectedEntity() As Object
        If Me.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Return Me.lbItems.SelectedItem
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Vrátí položku; je-li ve výsledku jediná, vrátí ji bez zobrazení nabídky
    ''' </summary>
    Public Function GetSelectedEntity(Of TEntity)() As TEntity
        ' Single throws unless exactly one entry is of type TEntity.
        If 1 = Specification.GetResult.Count Then
            Return Specification.GetEntries.OfType(Of TEntity)().Single
        Else
            ' After a cancel, the Nothing returned becomes the default of TEntity.
            Return CType(GetSelectedEntity(), TEntity)
        End If
    End Function

    ''' <summary>
    ''' Double-clicking an item accepts it, the same as OK.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles tsbOK.Click, lbItems.DoubleClick
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles tsbCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tsbSetting_Click(sender As Object, e As EventArgs) Handles tsbSetting.Click
        Using Forma As New Forms.SettingForm
            Forma.SelectTab(Specification.Setting)
            If Forma.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The index is kept across the rebind and restored only if the list is still long
                ' enough, so index 4 needs at least 5 items. An index of -1 always passes the
                ' check and clears the selection.
                Dim index As Integer = Me.lbItems.SelectedIndex
                Me.lbItems.DataSource = Specification.GetEntries
                If Me.lbItems.Items.Count > index Then
                    Me.lbItems.SelectedIndex = index
                End If
            End If
        End Using
    End Sub
End Class
