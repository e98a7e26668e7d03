' Builds an OData query for lake samples at one station, reads one chosen column from each sample
' into date/value pairs, and supplies fixed lake and river catalogues that pair display names with
' the column names the services expose. Service base addresses are held in the class's fields: the
' query reads the water quality address, and the last three functions return all three addresses
' as text. Callers pass the internal name of an entry from the lake catalogue as the query's
' variable argument. The river catalogue spells some of the same measures differently, so the two
' lists are not interchangeable.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Partial Public Class DataQueries

#Region "mistakes in oData"


#End Region

#Region "Water Lake Quality"

    ''' <summary>
    ''' Returns one value per lake sample at the station. The variable argument goes into $select
    ''' unescaped and is also read back by name, so it must be a property name of the LakeSample
    ''' set, such as "PhosphorusTotal".
    ''' </summary>
    Public Function GetWaterQualityByLakeStationAndVariable(stationNo As String, variable As String) As List(Of WaterQualityValue)
        ' The context is created on the same service root as the URI below, so Execute can resolve
        ' the LakeSamples entity set against it.
        Dim context = New WaterQualityService.WaterQualityAwicDataset(_WaterQualityService)
        ' UriBuilder starts from a copy of the base address, so appending to Path here leaves the
        ' stored service address unchanged.
        Dim ub As New UriBuilder(_WaterQualityService)
        With ub
            .Path += "/LakeSamples"
            ' OData string literals escape a quote by doubling it, so station O'Neil is sent as
            ' 'O''Neil'. A Nothing station becomes '' and matches only stations with an empty
            ' number. With variable "PhLab" the select is SampleDate,PhLab, so other properties of
            ' each LakeSample stay at their defaults.
            .Query = "$filter=StationNo eq '" & If(stationNo, "").Replace("'", "''") & "'&$select=SampleDate," & variable
        End With
        ' ToList runs the request once and holds every returned row in memory before the
        ' conversion loop.
        Dim samples As List(Of LakeSample) = context.Execute(Of LakeSample)(ub.Uri).ToList
        Dim wqValues As New List(Of WaterQualityValue)
        For Each sample In samples
            ' The value is requested as Decimal?, so a sample that lacks a reading can be carried
            ' as Nothing instead of being dropped.
            Dim val = New WaterQualityValue With {
                .SampleDate = sample.SampleDate.DateTime,
                .Value = sample.GetValue(Of Decimal?)(variable)
            }
            wqValues.Add(val)
        Next
        ' The result keeps the order the service returned and is empty when the station has no
        ' samples.
        Return wqValues
    End Function

    ''' <summary>
    ''' Each entry holds a display name, the service column name used in the query above, and an
    ''' optional unit.
    ''' </summary>
    Public Function GetWaterQualityLakeVariables() As List(Of WaterQualityVariable)
        Dim variables As New List(Of WaterQualityVariable)
        variables.Add(New WaterQualityVariable("Ammonia (NH3-N)", "AmmoniaTotal", "mg/L"))
        variables.Add(New WaterQualityVariable("Bicarbonate (HCO3)", "BicarbonateLab", "mg/L"))
        variables.Add(New WaterQualityVariable("Carbonate (CO3)", "Carbonate", "mg/L"))
        variables.Add(New WaterQualityVariable("Calcium Dissolved (Ca)", "CalciumDissolvedFiltered", "mg/L"))
        variables.Add(New WaterQualityVariable("Chloride Dissolved (Cl)", "ChlorideDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Chlorphyll - a", "ChlorophyllAll", "mg/m³"))
        variables.Add(New WaterQualityVariable("Dissolved Organic Carbon", "CarbonDissolvedOrganic", "mg/L"))
        variables.Add(New WaterQualityVariable("Filterable Residue (FR)", "ResidueFilterable", "mg/L"))
        variables.Add(New WaterQualityVariable("Fluoride Dissolved (F)", "FluorideDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Magnesium Dissolved (Mg)", "MagnesiumDissolvedFiltered", "mg/L"))
        variables.Add(New WaterQualityVariable("Nitrate + Nitrite", "NitrogenNO3NO2", "mg/L"))
        variables.Add(New WaterQualityVariable("Nitrate (NO3 - N)", "NitrogenNitrate", "mg/L"))
        variables.Add(New WaterQualityVariable("Nitrite (NO2 - N)", "NitrogenNitrite", "mg/L"))
        ' pH uses the two-argument constructor because it has no unit. Its column name is "PhLab",
        ' whereas the river list uses "PH_Lab".
        variables.Add(New WaterQualityVariable("pH", "PhLab"))
        variables.Add(New WaterQualityVariable("Phosphorus Total (TP)", "PhosphorusTotal", "mg/L"))
        variables.Add(New WaterQualityVariable("Phosphorus Total Dissolved", "PhosphorusTotalDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Potassium Dissolved (K)", "PotassiumDissolvedFiltered", "mg/L"))
        variables.Add(New WaterQualityVariable("Specific Conductance", "SpecificConductanceLab", "µS/cm"))
        variables.Add(New WaterQualityVariable("Sodium Dissolved (Na)", "SodiumDissolvedFiltered", "mg/L"))
        variables.Add(New WaterQualityVariable("Sulphate Dissolved (SO4)", "SulphateDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Alkalinity (CaCO3)", "AlkalinityTotal", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Dissolved Solids (TDS)", "TotalDissolvedSolids", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Hardness (CaCO3)", "HardnessTotal", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Kjeldahl Nitrogen (TKN)", "NitrogenTotalKjeldahl", "mg/L"))
        ' Sorting by DisplayName gives callers an alphabetical list whatever the add order. A new
        ' list is built on every call, so callers may modify it freely.
        Return variables.OrderBy(Function(v) v.DisplayName).ToList()
    End Function

#End Region

    ''' <summary>
    ''' The river catalogue adds metals, bacteria, oxygen, colour, turbidity and temperature to the
    ''' lake measures. Several shared measures use different column names here, such as
    ''' "AlkalinityTotalCaCO3" versus "AlkalinityTotal".
    ''' </summary>
    Public Function GetWaterQualityRiverVariables() As List(Of WaterQualityVariable)
        Dim variables As New List(Of WaterQualityVariable)

        variables.Add(New WaterQualityVariable("Aluminum Dissolved", "AluminumDissolvedMgL", "mg/L"))
        variables.Add(New WaterQualityVariable("Ammonia (NH3-N)", "AmmoniaTotal", "mg/L"))
        variables.Add(New WaterQualityVariable("Arsenic Dissolved", "ArsenicDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Boron Dissolved", "BoronDissolvedMgL", "mg/L"))
        variables.Add(New WaterQualityVariable("Bicarbonate (HCO3)", "BicarbonateLab", "mg/L"))
        variables.Add(New WaterQualityVariable("Carbonate (CO3)", "Carbonate", "mg/L"))
        variables.Add(New WaterQualityVariable("Calcium Dissolved (Ca)", "CalciumDissolvedFiltered", "mg/L"))
        variables.Add(New WaterQualityVariable("Chloride Dissolved (Cl)", "ChlorideDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Chlorphyll - a", "ChlorophyllAll", "mg/m³"))
        variables.Add(New WaterQualityVariable("Cyanide", "Cyanide", "mg/L"))
        variables.Add(New WaterQualityVariable("Dissolved Oxygen", "OxgenDissolvedFieldMeter", "mg/L"))
        variables.Add(New WaterQualityVariable("Dissolved Organic Carbon", "CarbonDissolvedOrganic", "mg/L"))
        variables.Add(New WaterQualityVariable("E Coli", "EscherichiaColi", "No/100 ml"))
        variables.Add(New WaterQualityVariable("Fecal Coliforms", "ColiformsFecal", "No/100 ml"))
        variables.Add(New WaterQualityVariable("Filterable Residue (FR)", "ResidueFilterable", "mg/L"))
        variables.Add(New WaterQualityVariable("Fluoride Dissolved (F)", "FluorideDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Iron Dissolved", "IronDissolvedMgL", "mg/L"))
        variables.Add(New WaterQualityVariable("Manganese Dissolved", "ManganeseDissolvedMgL", "mg/L"))
        variables.Add(New WaterQualityVariable("Magnesium Dissolved (Mg)", "MagnesiumDissolvedFiltered", "mg/L"))
        variables.Add(New WaterQualityVariable("Nitrate + Nitrite", "NitrogenNO3NO2", "mg/L"))
        variables.Add(New WaterQualityVariable("Nitrate (NO3 - N)", "NitrogenNitrate", "mg/L"))
        variables.Add(New WaterQualityVariable("Nitrite (NO2 - N)", "NitrogenNitrite", "mg/L"))
        variables.Add(New WaterQualityVariable("pH", "PH_Lab"))
        variables.Add(New WaterQualityVariable("Phosphorus Total (TP)", "PhosphorusTotal", "mg/L"))
        variables.Add(New WaterQualityVariable("Phosphorus Total Dissolved", "PhosphorusTotalDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Potassium Dissolved (K)", "PotassiumDissolvedFiltered", "mg/L"))
        ' The underscore form "SpecificConductance_Lab" is specific to the river list. The lake
        ' list uses "SpecificConductanceLab".
        variables.Add(New WaterQualityVariable("Specific Conductance", "SpecificConductance_Lab", "µS/cm"))
        variables.Add(New WaterQualityVariable("Sodium Dissolved (Na)", "SodiumDissolvedFiltered", "mg/L"))
        variables.Add(New WaterQualityVariable("Sulphate Dissolved (SO4)", "SulphateDissolved", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Alkalinity (CaCO3)", "AlkalinityTotalCaCO3", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Copper", "CopperTotalMgL", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Dissolved Solids (TDS)", "TotalDissolvedSolids", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Hardness (CaCO3)", "HardnessTotal", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Kjeldahl Nitrogen (TKN)", "NitrogenTotalKjeldahl", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Lead", "LeadTotalMgL", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Mercury", "MercuryTotal", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Nickel", "NickelTotalMgL", "mg/L"))
        variables.Add(New WaterQualityVariable("Total Zinc", "ZincTotalMgL", "mg/L"))
        variables.Add(New WaterQualityVariable("True Colour", "ColourTrue", "rel units"))
        ' No unit argument is passed for turbidity, so its unit appears only in the display name.
        variables.Add(New WaterQualityVariable("Turbidity NTU", "Turbidity"))
        variables.Add(New WaterQualityVariable("Water Temperature", "Temperature", "deg C"))

        ' This uses the same DisplayName ordering as the lake list, so both catalogues present in
        ' the same alphabetical manner.
        Return variables.OrderBy(Function(v) v.DisplayName).ToList()
    End Function

    ''' <summary>
    ''' Returns the stored address as text, so a caller can show or reuse the endpoint without
    ''' access to the Uri field.
    ''' </summary>
    Public Function GetWaterAllocationsODataURL() As String
        Return _WaterAllocationsAndUseService.ToString()
    End Function

    Public Function GetWaterQualityODataURL() As String
        Return _WaterQualityService.ToString()
    End Function

    Public Function GetWaterQuantityODataURL() As String
        Return _WaterQuantityService.ToString()
    End Function

End Class
