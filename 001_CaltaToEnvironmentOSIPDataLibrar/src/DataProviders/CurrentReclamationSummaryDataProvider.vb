' Builds the current land reclamation summary and can restate its area figures in another unit.
' GetData loads the records and reads the optional Unit parameter. When a unit other than hectares
' is requested, it converts every area field from hectares. It then stamps the chosen unit on the
' result so consumers can label the numbers. The other members follow the common provider
' contract, with a land OData link and no parameter checks.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

Namespace DataProviders
    Public Class CurrentReclamationSummaryDataProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim data = New DataQueries
            Dim recSummary = New ProviderObjects.CurrentReclamationSummary
            recSummary.Records = data.GetCurrentLandRecSummary()

            Dim viewUnitsParam = parameters.GetParameter("Unit")
            ' Hectares is both the default and the unit the query returns, so a missing or
            ' non-numeric Unit leaves the figures untouched; for example, Unit = "abc" skips the
            ' conversion loop.
            Dim viewUnits As LandReclamationUnits = LandReclamationUnits.Hectares

            If Not viewUnitsParam Is Nothing Then
                If IsNumeric(viewUnitsParam.Value) Then
                    ' CInt rounds a fractional string before the enum cast, and the cast does not
                    ' check that the number matches a defined LandReclamationUnits member.
                    viewUnits = CType(CInt(viewUnitsParam.Value), LandReclamationUnits)
                End If
            End If


            'Setup units
            If Not viewUnits = LandReclamationUnits.Hectares Then
                ' Each record's twelve area fields are overwritten in place with the converted
                ' values, so the returned records no longer hold hectares.
                For Each reclamationSummary In recSummary.Records
                    With reclamationSummary
                        .EPEAFootprint = Utility.ConvertHectaresTo(.EPEAFootprint, viewUnits)
                        .MineFootprint = Utility.ConvertHectaresTo(.MineFootprint, viewUnits)
                        .PlantFootprint = Utility.ConvertHectaresTo(.PlantFootprint, viewUnits)
                        .TotalFootprint = Utility.ConvertHectaresTo(.TotalFootprint, viewUnits)
                        .Cleared = Utility.ConvertHectaresTo(.Cleared, viewUnits)
                        .DisturbedMinePlant = Utility.ConvertHectaresTo(.DisturbedMinePlant, viewUnits)
                        .ReadyForReclamation = Utility.ConvertHectaresTo(.ReadyForReclamation, viewUnits)
                        .SoilsPlaced = Utility.ConvertHectaresTo(.SoilsPlaced, viewUnits)
                        .PermanentRecTerrestrial = Utility.ConvertHectaresTo(.PermanentRecTerrestrial, viewUnits)
                        .PermanentRecWetlandsAquatics = Utility.ConvertHectaresTo(.PermanentRecWetlandsAquatics, viewUnits)
                        .TemporaryRecTerrestrial = Utility.ConvertHectaresTo(.TemporaryRecTerrestrial, viewUnits)
                        .Certified = Utility.ConvertHectaresTo(.Certified, viewUnits)
                    End With
                Next
            End If
            ' Set after conversion so that Unit describes the numbers actually in Records, whether
            ' or not conversion ran.
            recSummary.Unit = viewUnits


            Return recSummary
        End Function

        Public Function GetODataURL(parameters As List(Of Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim data As New DataQueries
            Dim odata = New ProviderObjects.ODataLinks() With { _
                    .ODataLink = New List(Of String) From {
                        data.GetLandODataURL(),
                        Nothing
                    }
                }

            Return odata
        End Function

        Public ReadOnly Property Type() As Object Implements IDataProvider.Type
            Get
                Return GetType(ProviderObjects.CurrentReclamationSummary)
            End Get
        End Property

        Public Function ValidateParameters(ByVal parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
