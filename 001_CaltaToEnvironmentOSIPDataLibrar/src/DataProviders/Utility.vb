' Shared helpers for the data providers: parameter validation for the pollutant trend query, and
' unit conversions for land area and volume. ValidatePollutantTrendFilter checks the mix of
' station and pollutant counts first and only then calls ValidDateFilter, so a date error is
' reported only for an accepted station/pollutant combination. The conversions take a nullable
' Decimal, compute in Double and return a nullable Decimal, and a missing value passes through
' unchanged.
Namespace DataProviders
Public Class Utility

    ''' <summary>
    ''' Defaults match the pollutant trend provider: a missing or unparseable end date becomes now,
    ''' and a missing start becomes now minus maxTimeDiff, so omitted dates fit the window. Example:
    ''' a start 200 days ago with no end gives a 200-day span, which is more than 180, so the
    ''' message reports 180 days apart.
    ''' </summary>
    Public Shared Function ValidDateFilter(ByVal startFilterName As String, ByVal endFilterName As String, ByVal filters As List(Of Models.Parameter),
                                           ByVal maxTimeDiff As TimeSpan, ByRef errorMsg As String) As Boolean
        Dim startDateParam = filters.GetParameter("StartDate")
        Dim endDateParam = filters.GetParameter("EndDate")
        Dim endDate As DateTime = Now
        Dim startDate As DateTime = Now.Subtract(maxTimeDiff)

        If startDateParam IsNot Nothing Then
            If IsDate(startDateParam.Value) Then startDate = CDate(startDateParam.Value)
        End If

        If endDateParam IsNot Nothing Then
            If IsDate(endDateParam.Value) Then endDate = CDate(endDateParam.Value)
        End If

        Dim TimeDiff = endDate.Subtract(startDate)

        ' This test must come first: a reversed range gives a negative span that would pass the
        ' size test below.
        If startDate > endDate Then
            errorMsg = "Start date cannot be greater than end date"
            Return False
        ElseIf TimeDiff > maxTimeDiff Then
            errorMsg = "Start date and end date cannot be more than " & maxTimeDiff.Days & " days apart"
            Return False
        End If

        Return True
    End Function


    Public Shared Function ValidatePollutantTrendFilter(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean
        Dim stationIds = parameters.GetParameters("StationID")
        Dim pollutantIDs = parameters.GetParameters("PollutantID")

        ' The accepted shapes are no stations with no pollutants, one station with one to five
        ' pollutants, or one pollutant with one to five stations. For example, 3 stations with 1
        ' pollutant matches no branch and goes on to the date check.
        If pollutantIDs.Count = 0 And stationIds.Count = 0 Then
            'both blank OK
            Return True
        ElseIf Not stationIds.Count = 0 And pollutantIDs.Count = 0 Then
            errorMessage = "Must specify at least one pollutant"
            Return False
        ElseIf stationIds.Count = 0 And Not pollutantIDs.Count = 0 Then
            errorMessage = "Must specify at least one station"
            Return False
        ElseIf stationIds.Count = 1 And pollutantIDs.Count > 5 Then
            'cannot specify more than 5 pollutants
            errorMessage = "Cannot specify more than 5 pollutants"
            Return False
        ElseIf pollutantIDs.Count = 1 And stationIds.Count > 5 Then
            'cannot specify more than 5 stations
            errorMessage = "Cannot specify more than 5 stations"
            Return False
        ElseIf stationIds.Count > 1 And pollutantIDs.Count > 1 Then
            errorMessage = "You must specify either 1 station and up to 5 pollutants, or 1 pollutant and up to 5 stations"
            Return False
        End If

        Return ValidDateFilter("StartDate", "EndDate", parameters, New TimeSpan(180, 0, 0, 0), errorMessage)
    End Function

    ''' <summary>
    ''' The factors convert from hectares: 10 ha gives 24.7105381 acres, 0.1 km² or 0.0386102159
    ''' square miles; an unlisted unit returns Nothing.
    ''' </summary>
    Public Shared Function ConvertHectaresTo(ByVal value As Decimal?, ByVal unit As LandReclamationUnits) As Decimal?
        If value.HasValue Then
            Select Case unit
                Case LandReclamationUnits.Acres
                    Dim d As Double? = Convert.ToDouble(value.Value)
                    Dim d2 As Double? = d * 2.47105381
                    Return d2
                Case LandReclamationUnits.Hectares
                    Return value
                Case LandReclamationUnits.KmSquared
                    Dim d As Double? = Convert.ToDouble(value.Value)
                    Dim d2 As Double? = d * 0.01
                    Return d2
                Case LandReclamationUnits.MilesSquared
                    Dim d As Double? = Convert.ToDouble(value.Value)
                    Dim d2 As Double? = d * 0.00386102159
                    Return d2
                Case Else
                    Return Nothing
            End Select
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' Multiplies cubic metres by 6.29295, so 2 m³ returns 12.5859 barrels.
    ''' </summary>
    Public Shared Function ConvertM3ToBarrels(ByVal value As Decimal?) As Decimal?
        If value.HasValue Then
            Dim d As Double? = Convert.ToDouble(value.Value)
            Dim d2 As Double? = d * 6.29295
            Return d2
        Else
            Return value
        End If
    End Function

End Class
End Namespace
