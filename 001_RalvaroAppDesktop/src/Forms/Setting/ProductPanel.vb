Namespace Forms.Setting
''' <summary>
''' Product categories (edited in CategoryForm through the list) and the template of new product
''' descriptions.
''' </summary>
Friend Class ProductPanel
    Private DB As RalvaroContext

    Public Sub LoadData(DB As RalvaroContext, SettingBS As BindingSource)
        Me.DB = DB
        CategoryListControl.Initialize(DB)
        DescriptionTemplateTextBox.Text = DB.Setting.First.ProductDescriptionTemplate
    End Sub

    Public Sub SaveData()
        DB.Setting.First.ProductDescriptionTemplate = DescriptionTemplateTextBox.Text
    End Sub
End Class
End Namespace
