' Returns the current yearly land reclamation records, converted from hectares into a requested
' area unit, together with the unit used. The optional Unit parameter is a number cast to
' LandReclamationUnits, and hectares is the default. The records are changed in place before being
' returned. The result's Unit tells consumers how to read the figures.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
    Public Class YearlyOilSandsImpactSummaryDataProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim query As New DataQueries
            Dim result As New YearlyCurrentReclamationSummary

            result.Records = query.GetYearlyLandRecSummary()
            Dim unitParameter = parameters.GetParameter("Unit")
            Dim unit = LandReclamationUnits.Hectares
            If unitParameter IsNot Nothing Then
                ' A non-numeric value is ignored and hectares is kept. A numeric value is cast to
                ' the enum without a range check. CInt uses banker's rounding, so "2.5" becomes 2.
                If IsNumeric(unitParameter.Value) Then unit = CType(CInt(unitParameter.Value), LandReclamationUnits)
            End If

            ' Records come back in hectares, so no conversion is needed when hectares is
            ' requested.
            If Not unit = LandReclamationUnits.Hectares Then
                ' Twelve area fields are converted per record. A new area field on the record must
                ' be added here, or it will stay in hectares while Unit reports another unit.
                For Each record In result.Records
                    record.EPEAFootprint = Utility.ConvertHectaresTo(record.EPEAFootprint, unit)
                    record.MineFootprint = Utility.ConvertHectaresTo(record.MineFootprint, unit)
                    record.PlantFootprint = Utility.ConvertHectaresTo(record.PlantFootprint, unit)
                    record.TotalFootprint = Utility.ConvertHectaresTo(record.TotalFootprint, unit)
                    record.Cleared = Utility.ConvertHectaresTo(record.Cleared, unit)
                    record.DisturbedMinePlant = Utility.ConvertHectaresTo(record.DisturbedMinePlant, unit)
                    record.ReadyForReclamation = Utility.ConvertHectaresTo(record.ReadyForReclamation, unit)
                    record.SoilsPlaced = Utility.ConvertHectaresTo(record.SoilsPlaced, unit)
                    record.PermanentRecTerrestrial = Utility.ConvertHectaresTo(record.PermanentRecTerrestrial, unit)
                    record.PermanentRecWetlandsAquatics = Utility.ConvertHectaresTo(record.PermanentRecWetlandsAquatics, unit)
                    record.TemporaryRecTerrestrial = Utility.ConvertHectaresTo(record.TemporaryRecTerrestrial, unit)
                    record.Certified = Utility.ConvertHectaresTo(record.Certified, unit)
                Next
            End If
            ' Unit is set on every path, including the default, so the result always names its
            ' unit.
            result.Unit = unit
            Return result
        End Function

        Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ODataLinks Implements IDataProvider.GetODataURL
            Dim dataQuery = New DataQueries
            ' This returns the land feed URL followed by a Nothing entry.
            Return New ODataLinks With {.ODataLink = New List(Of String) From {dataQuery.GetLandODataURL(), Nothing}}
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(YearlyCurrentReclamationSummary)
            End Get
        End Property

        Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
