Imports Ralvaro.Platform.Database

Namespace Tasks.Export.Parcel.CzechPost
    ''' <summary>
    ''' The CSV of the Czech Post's parcel import: a line per parcel unit, filled by the parcel
    ''' populator and then by the unit populator.
    ''' </summary>
    Friend MustInherit Class ContentBuilder(Of TEntry)
        Implements IContentBuilder

        Private ReadOnly ParcelPopulator As IPopulator(Of TEntry)
        Private ReadOnly UnitPopulator As IPopulator(Of TEntry)
        Private ReadOnly DB As Ralvaro.Platform.Database.Context

        Protected Sub New(ByVal ParcelPopulator As IPopulator(Of TEntry), ByVal UnitPopulator As IPopulator(Of TEntry), ByVal DB As Ralvaro.Platform.Database.Context)
            Me.ParcelPopulator = ParcelPopulator
            Me.UnitPopulator = UnitPopulator
            Me.DB = DB
        End Sub

        Protected MustOverride Function CreateEntry() As TEntry

        Public Function Build(ByVal Parcels As IEnumerable(Of Ralvaro.Platform.Database.Parcel)) As String Implements IContentBuilder.Build
            Dim Result As New Text.StringBuilder
            For Each Item In Parcels
                For Each Unit In GetUnits(Item)
                    Dim Entry = CreateEntry()
                    ParcelPopulator.Populate(Unit, Entry)
                    UnitPopulator.Populate(Unit, Entry)
                    Result.AppendLine(CsvEntry.Compose(Entry))
                Next
            Next
            Return Result.ToString()
        End Function

        ''' <summary>
        ''' A parcel without units still gets its line, from an unsaved unit in the default weight
        ''' unit, as the online submission does.
        ''' </summary>
        Private Function GetUnits(ByVal Parcel As Ralvaro.Platform.Database.Parcel) As IEnumerable(Of ParcelUnit)
            If Parcel.Units.Any Then Return Parcel.Units
            Return {New ParcelUnit With {.Parcel = Parcel, .WeightUnit = DB.Setting.First.ParcelDefaultWeightUnit}}
        End Function

    End Class
End Namespace
