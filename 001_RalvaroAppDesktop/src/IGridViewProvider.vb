''' <summary>
''' Rozhrani pro implementaci poskytovatele nastaveni nazvu sloupcu konkretniho zobrazeni.
''' </summary>
Public Interface IGridViewProvider

    ''' <summary>
    ''' Save and Load are keyed by the same ViewName string.
    ''' </summary>
    Sub Save(ByVal ViewName As String, ByVal View As GridViewSetting)
    Function Load(ByVal ViewName As String) As GridViewSetting

End Interface
