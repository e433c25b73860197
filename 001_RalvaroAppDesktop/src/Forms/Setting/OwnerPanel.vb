' Lets the user edit the owner details held in the first Setting row. LoadData must run first: it
' keeps the context and binding source that SaveData and the picture buttons use, binds the text
' fields and VAT checkbox to SettingBS, and fills the address panel through an adapter. SaveData
' writes only the address back. The logo and signature bytes go straight onto the Setting entity
' when a file is picked.
Imports Ralvaro.App.Desktop.Adapters
Imports Ralvaro.Platform.Database
Imports Image = System.Drawing.Image

Namespace Forms.Setting
Partial Friend Class OwnerPanel
    Inherits UserControl

    Private Property DB As RalvaroContext

    Private Property SettingBS As BindingSource

    ''' <summary>
    ''' Converts between the first Setting row and the address panel's view model in both
    ''' directions: once in LoadData and once in SaveData.
    ''' </summary>
    Private AddressViewModelAdapter As New OwnerAddressViewModelAdapter

    Public Sub LoadData(DB As RalvaroContext, SettingBS As BindingSource)

        Me.DB = DB
        Me.SettingBS = SettingBS

        Me.AddressPanel.LoadViewModel(AddressViewModelAdapter.GetViewModel(DB.Setting.First, DB))

        ' The final True turns on formatting. These fields read and write through SettingBS
        ' directly, so SaveData needs no step for them.
        txtIco.DataBindings.Add("Text", SettingBS, "OwnerIco", True)
        txtDic.DataBindings.Add("Text", SettingBS, "OwnerDic", True)
        txtPhone.DataBindings.Add("Text", SettingBS, "OwnerPhone", True)
        txtEmail.DataBindings.Add("Text", SettingBS, "OwnerEmail", True)
        txtWww.DataBindings.Add("Text", SettingBS, "OwnerWww", True)

        IsVatIncludedCheckBox.DataBindings.Add("Checked", SettingBS, "OwnerIsVatPayer", True)

        LoadOwnerPictures()
    End Sub

    Public Sub SaveData()

        ' DB is Nothing until LoadData has run, so this must come after it.
        AddressViewModelAdapter.SaveViewModel(DB.Setting.First, Me.AddressPanel.SaveViewModel())

    End Sub

    Private Sub btnLogoLoad_Click(sender As Object, e As EventArgs) Handles btnLogoLoad.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = GetImageFilter()

        If ofd.ShowDialog() = DialogResult.OK Then
            ' Reads the whole file into the entity, then redraws both pictures from the stored
            ' bytes.
            DB.Setting.First.OwnerLogo = IO.File.ReadAllBytes(ofd.FileName)
            LoadOwnerPictures()
        End If
    End Sub

    Private Sub btnOwnerSignatureLoad_Click(sender As Object, e As EventArgs) Handles btnOwnerSignatureLoad.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = GetImageFilter()

        If ofd.ShowDialog() = DialogResult.OK Then
            DB.Setting.First.OwnerSignature = IO.File.ReadAllBytes(ofd.FileName)
            LoadOwnerPictures()
        End If
    End Sub


    ''' <summary>
    ''' Called after loading and after each picture change. Each image is decoded in its own Try.
    ''' </summary>
    Private Sub LoadOwnerPictures()

        Try
            ' The streams stay open because GDI+ reads from them for the image's lifetime. A
            ' failure, such as no stored logo, keeps the earlier image and does not stop the
            ' other one from loading.
            picOwnerLogo.Image = Image.FromStream(New IO.MemoryStream(DB.Setting.First.OwnerLogo))
        Catch ex As Exception
            'not important
        End Try
        Try
            picOwnerSignature.Image = Image.FromStream(New IO.MemoryStream(DB.Setting.First.OwnerSignature))
        Catch ex As Exception
            'not important
        End Try


    End Sub

    ''' <summary>
    ''' Builds an OpenFileDialog filter of description|pattern pairs. For example, encoders with
    ''' extensions "*.A" and "*.B" give "All Images|*.A;*.B|A Files: (*.A)|*.A|B Files:
    ''' (*.B)|*.B|All Files|*.*" (descriptions shortened).
    ''' </summary>
    Public Function GetImageFilter() As String

        Dim Extensions As New System.Text.StringBuilder
        Dim Delimiter = ""

        Dim Filters As New Dictionary(Of String, String)

        For Each ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders
            ' Delimiter is empty on the first pass, so the joined list has no leading semicolon.
            Extensions.Append(Delimiter)
            Extensions.Append(ImageCodecInfo.FilenameExtension)
            Delimiter = ";"
            Filters.Add(String.Format("{0} Files: ({1})", ImageCodecInfo.FormatDescription, ImageCodecInfo.FilenameExtension), ImageCodecInfo.FilenameExtension)
        Next

        Dim Filter As New System.Text.StringBuilder

        If Extensions.Length > 0 Then
            Filter.AppendFormat("{0}|{1}", "All Images", Extensions.ToString)
        End If

        Filters.Add("All Files", "*.*")

        For Each keyvaluepair In Filters
            Filter.AppendFormat("|{0}|{1}", keyvaluepair.Key, keyvaluepair.Value)
        Next

        Return Filter.ToString

    End Function

End Class
End Namespace
