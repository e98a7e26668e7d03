' Returns one station's series of water-quality sample values for a single variable, labelled with
' that variable's display name and unit. GetData reduces the station number to its leading code
' and looks the station up. It then uses StationType to choose the river or lake variable
' catalogue and the matching value query, and returns the values sorted by sample date.
' ValidateParameters requires a StationType of river or lake and a StationNo. GetData reads both
' without checking them itself, so validation is expected to run first.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders

    Public Class WaterQualityVariableDataProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim dataQuery As New DataQueries
            Dim result As New StationWaterQuality
            Dim data As New List(Of WaterQualityValue)
            Dim variableParameter = parameters.GetParameter("Variable")
            Dim stationTypeParameter = parameters.GetParameter("StationType")
            Dim stationNoParameter = parameters.GetParameter("StationNo")

            Dim stationNo As String = stationNoParameter.Value
            ' Only the text before the first slash is kept, trimmed, so "S100 / north bank"
            ' becomes "S100". A number without a slash is used unchanged.
            If stationNo.Contains("/") Then stationNo = stationNo.Split("/"c).First.Trim

            Dim station = dataQuery.GetWaterQualityStation(stationNo)
            ' An unknown station gives an empty Values list with no name, variable or unit, rather
            ' than an error.
            If station Is Nothing Then
                result.Values = data
                Return result
            End If
            Dim variable = String.Empty
            If variableParameter IsNot Nothing Then variable = variableParameter.Value

            Dim variables As New List(Of WaterQualityVariable)
            Dim selectedVariable As WaterQualityVariable
            ' The comparison is lower-cased, so "River" and "LAKE" both match. The catalogue
            ' fetched here is also used below to find the display name and unit.
            Select Case stationTypeParameter.Value.ToLower
                Case "river"
                    variables = dataQuery.GetWaterQualityRiverVariables()
                    ' With no Variable parameter, the first catalogue entry is used, so the
                    ' catalogue's order decides the default variable.
                    If variable = String.Empty Then variable = variables.First.FieldName
                    data = dataQuery.GetWaterQualityByRiverStationAndVariable(station.StationNo, variable)
                Case "lake"
                    variables = dataQuery.GetWaterQualityLakeVariables()
                    If variable = String.Empty Then variable = variables.First.FieldName
                    data = dataQuery.GetWaterQualityByLakeStationAndVariable(station.StationNo, variable)
            End Select
            ' The match on FieldName is exact and case-sensitive. A variable name not in the
            ' catalogue still returns its data, but VariableName and Unit stay unset.
            selectedVariable = variables.FirstOrDefault(Function(v) v.FieldName = variable)
            If Not selectedVariable Is Nothing Then
                result.VariableName = selectedVariable.DisplayName
                result.Unit = selectedVariable.Unit
            End If
            result.StationName = station.StationName & " " & station.Location
            ' Values are sorted ascending by sample date whatever order the query returned them
            ' in.
            result.Values = data.OrderBy(Function(v) v.SampleDate).ToList
            Return result
        End Function

        Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ODataLinks Implements IDataProvider.GetODataURL
            Return Nothing
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(StationWaterQuality)
            End Get
        End Property

        ''' <summary>
        ''' The checks run in order, and the first failure sets errorMessage and returns False.
        ''' Variable is optional because GetData falls back to the first catalogue entry.
        ''' </summary>
        Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Dim stationTypeParameter = parameters.GetParameter("StationType")
            Dim stationNoParameter = parameters.GetParameter("StationNo")

            If stationTypeParameter Is Nothing Then
                errorMessage = "No Station Type specified"
                Return False
            End If

            ' This uses the same case-insensitive river/lake test that GetData's Select Case
            ' depends on.
            If Not (stationTypeParameter.Value.ToLower = "river" Or stationTypeParameter.Value.ToLower = "lake") Then
                errorMessage = "Invalid station type specified."
                Return False
            End If

            If stationNoParameter Is Nothing Then
                errorMessage = "No station specified"
                Return False
            End If
            Return True
        End Function
    End Class
End Namespace
