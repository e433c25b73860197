Imports System.Configuration

Namespace My

    ''' <summary>
    ''' Mends two faults of Mono's settings provider, under which a first start would lose the saved
    ''' database connection.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Mono keeps the user settings in one user.config for every version of the program, so
        ''' there is nothing to carry over, and its Upgrade empties every setting.
        ''' </summary>
        Public Overrides Sub Upgrade()
            If Type.GetType("Mono.Runtime") Is Nothing Then
                MyBase.Upgrade()
            End If
        End Sub

        ''' <summary>
        ''' Mono writes a setting not read since the start, or still at its default value, as empty,
        ''' which reads back as an empty string (an empty server name, for one). Read, and given its
        ''' value explicitly, each is saved as it is.
        ''' </summary>
        Public Overrides Sub Save()
            For Each Item As SettingsProperty In Properties
                Dim Value As Object = Me(Item.Name)
            Next

            For Each Value As SettingsPropertyValue In PropertyValues
                If Value.UsingDefaultValue Then
                    Value.PropertyValue = Value.PropertyValue
                End If
            Next

            MyBase.Save()
        End Sub

    End Class

End Namespace
