' Loads four embedded XML datasets of greenhouse-gas emissions once, at construction, and answers
' queries over the resulting in-memory lists. Each dataset goes through GetXmlDocFromAssembly to
' become an XDocument, then through a loader that walks EmissionYear elements into
' ProvincialEmission, EmissionsBySector or EmissionsByCountry objects. After the constructor the
' lists are only read, never reloaded. The plain getters hand the stored lists out directly, so a
' caller that edits a returned list changes what later calls see. The Latest queries take the
' highest Year in a list and return the first entry with that year.
Imports System.Xml.Linq
Namespace GHGEmissions
Public Class EmissionsManager

    ''' <summary>
    ''' One entry per Province element per EmissionYear, in document order.
    ''' </summary>
    Private _ProvinceData As List(Of ProvincialEmission)
    Private _CanadaEmissionBySector As List(Of EmissionsBySector)
    Private _AlbertaEmissionsBySector As List(Of EmissionsBySector)
    Private _CountryEmissions As List(Of EmissionsByCountry)

    ''' <summary>
    ''' A missing or malformed resource throws here, so no manager exists with a partly loaded
    ''' dataset.
    ''' </summary>
    Public Sub New()
        Me._ProvinceData = LoadEmissionsByProvice(GetXmlDocFromAssembly("EmisionsByProvince.xml"))
        Me._CanadaEmissionBySector = LoadEmissionsBySector(GetXmlDocFromAssembly("CanadaEmissionsBySector.xml"))
        Me._AlbertaEmissionsBySector = LoadEmissionsBySector(GetXmlDocFromAssembly("AlbertaEmissionsBySector.xml"))
        Me._CountryEmissions = LoadEmissionsByCountry(GetXmlDocFromAssembly("EmissionsByCountry.xml"))
    End Sub

    Public Function GetAllEmissions() As List(Of ProvincialEmission)
        Return Me._ProvinceData
    End Function

    ''' <summary>
    ''' Builds a new filtered list on each call; an unknown year gives an empty list rather than an
    ''' error.
    ''' </summary>
    Public Function GetEmissionsByYear(ByVal year As Integer) As List(Of ProvincialEmission)
        Return (From e In Me._ProvinceData
                Where e.Year = year).ToList()
    End Function

    ''' <summary>
    ''' Max throws InvalidOperationException when no province data was loaded. Distinct does not
    ''' change the result: years 2010, 2010, 2011 give 2011, and then every row for 2011.
    ''' </summary>
    Public Function GetLatestYearEmissions() As List(Of ProvincialEmission)
        Dim maxYear As Integer = (From e In Me._ProvinceData
                                  Select e.Year).Distinct.Max()

        Return Me.GetEmissionsByYear(maxYear)
    End Function

    ''' <summary>
    ''' Returns the rows for every year that match the abbreviation; no match gives an empty list.
    ''' </summary>
    Public Function GetEmissionByProvince(ByVal provinceAbbreviation As String) As List(Of ProvincialEmission)
        Return (From e In Me._ProvinceData
                Where e.ProvinceAbbreviation = provinceAbbreviation).ToList()
    End Function

    Public Function GetCanadaEmissionsBySector() As List(Of EmissionsBySector)
        Return Me._CanadaEmissionBySector
    End Function

    Public Function GetAlbertaEmissionsBySector() As List(Of EmissionsBySector)
        Return Me._AlbertaEmissionsBySector
    End Function

    ''' <summary>
    ''' If several EmissionYear entries share the highest Year, only the first in document order is
    ''' returned; an empty list makes Max throw.
    ''' </summary>
    Public Function GetLatestCanadaEmissionsBySector() As EmissionsBySector
        Dim maxYear As Integer = (From es In Me._CanadaEmissionBySector
                                  Select es.Year).Max()
        Return (From es In Me._CanadaEmissionBySector
                Where es.Year = maxYear).First()
    End Function

    Public Function GetLatestAlbertaEmissionsBySector() As EmissionsBySector
        Dim maxYear As Integer = (From es In Me._AlbertaEmissionsBySector
                                  Select es.Year).Max()
        Return (From es In Me._AlbertaEmissionsBySector
                Where es.Year = maxYear).First()
    End Function

    ''' <summary>
    ''' Uses the same selection as GetLatestAlbertaEmissionsBySector but returns only that entry's
    ''' stored SectorValues list.
    ''' </summary>
    Public Function GetLatestAlbertaSectorValues() As List(Of SectorEmission)
        Dim maxYear As Integer = (From es In Me._AlbertaEmissionsBySector
                          Select es.Year).Max()
        Return (From es In Me._AlbertaEmissionsBySector
                Where es.Year = maxYear).First().SectorValues
    End Function

    ''' <summary>
    ''' Mirrors GetLatestAlbertaSectorValues for the Canada sector data.
    ''' </summary>
    Public Function GetLatestCanadaSectorValues() As List(Of SectorEmission)
        Dim maxYear As Integer = (From es In Me._CanadaEmissionBySector
                          Select es.Year).Max()
        Return (From es In Me._CanadaEmissionBySector
                Where es.Year = maxYear).First().SectorValues
    End Function

    Public Function GetInternationalEmissions() As List(Of EmissionsByCountry)
        Return Me._CountryEmissions
    End Function

    ''' <summary>
    ''' Uses the same highest-year, first-match rule as the sector queries, applied to the country
    ''' data.
    ''' </summary>
    Public Function GetLatestInternationalEmissions() As EmissionsByCountry
        Dim maxYear As Integer = (From es In Me._CountryEmissions
                                  Select es.Year).Max()
        Return (From es In Me._CountryEmissions
                Where es.Year = maxYear).First()
    End Function

    Public Function GetLatestInternationalEmissionValues() As List(Of CountryEmission)
        Dim maxYear As Integer = (From es In Me._CountryEmissions
                                  Select es.Year).Max()
        Return (From es In Me._CountryEmissions
                Where es.Year = maxYear).First().CountryEmissions
    End Function

    ''' <summary>
    ''' The resource name is the fixed prefix plus documentName, so each XML file must be embedded
    ''' under exactly that name. GetManifestResourceStream returns Nothing for an unknown name, and
    ''' XmlReader.Create then throws.
    ''' </summary>
    Private Function GetXmlDocFromAssembly(ByVal documentName As String) As XDocument
        Dim asm As System.Reflection.Assembly
        asm = System.Reflection.Assembly.GetExecutingAssembly()

        Dim SampleXmlStream As System.IO.Stream
        SampleXmlStream = asm.GetManifestResourceStream("CaltaTo.Environment.OSIP.DataLibrary.Data." & documentName)


        Using SampleXmlStream
            Dim XMLReader As Xml.XmlReader
            XMLReader = Xml.XmlReader.Create(SampleXmlStream)

            ' XDocument.Load reads the whole stream before it returns, so disposing the reader and
            ' stream on exit leaves the returned document usable.
            Using XMLReader
                Dim doc As XDocument = XDocument.Load(XMLReader)
                Return doc
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Returns an empty Decimal? for missing, empty or non-numeric text, so absent gas values stay
    ''' distinct from zero. For example, "" or "n/a" give Nothing, while "12.5" gives 12.5.
    ''' </summary>
    Private Function GetDecimalValue(ByVal elementValue As String) As Decimal?
        Dim result As Decimal? = New Decimal?()
        If Not String.IsNullOrEmpty(elementValue) AndAlso IsNumeric(elementValue) Then
            result = CDec(elementValue)
        End If
        Return result
    End Function

    Private Function LoadEmissionsByProvice(ByVal xDoc As XDocument) As List(Of ProvincialEmission)
        Dim results As List(Of ProvincialEmission) = New List(Of ProvincialEmission)
        For Each year As XElement In xDoc.Descendants("EmissionYear")
            ' This loader reads the lowercase attributes year, name and abbreviation, while the
            ' sector and country loaders read Year and Unit; XML attribute names are
            ' case-sensitive.
            Dim yearValue As Integer = CInt(year.@year)
            For Each p As XElement In year.Descendants("Province")
                ' Elements(...).Value takes the first matching child's text, or Nothing when the
                ' child is absent, which GetDecimalValue turns into an empty Decimal?.
                ' NumberOfFacilities is converted implicitly from text, so non-numeric text there
                ' throws.
                Dim pe As New ProvincialEmission With {.Year = yearValue,
                                                       .Province = p.@name,
                                                       .ProvinceAbbreviation = p.@abbreviation,
                                                       .NumberOfFacilities = p.Elements("NumberFacilities").Value,
                                                       .CarbonDioxide = GetDecimalValue(p.Elements("CO2").Value),
                                                       .Methane = GetDecimalValue(p.Elements("CH4").Value),
                                                       .NitrousOxide = GetDecimalValue(p.Elements("N2O").Value),
                                                       .Hydrofluorocarbons = GetDecimalValue(p.Elements("HFCs").Value),
                                                       .Perfluorocarbons = GetDecimalValue(p.Elements("PFCs").Value),
                                                       .SulfurHexafluoride = GetDecimalValue(p.Elements("SF6").Value),
                                                       .Total = GetDecimalValue(p.Elements("Total").Value)}

                results.Add(pe)
            Next
        Next

        Return results
    End Function

    Private Function LoadEmissionsBySector(ByVal xDoc As XDocument) As List(Of EmissionsBySector)
        Dim results As List(Of EmissionsBySector) = New List(Of EmissionsBySector)
        For Each year As XElement In xDoc.Descendants("EmissionYear")
            Dim es As EmissionsBySector = New EmissionsBySector
            ' Year arrives as attribute text and is converted to Integer implicitly, so a
            ' non-integer Year stops the whole load.
            es.Year = year.@Year
            es.Source = year.Elements("Source").Value
            es.Unit = year.@Unit
            Dim se As List(Of SectorEmission) = New List(Of SectorEmission)
            ' Reads only Sector elements under this year's Sectors child. Each Value attribute
            ' must be numeric, because CDec throws and there is no nullable fallback here.
            For Each s As XElement In year.Elements("Sectors").Descendants("Sector")
                Dim sector As SectorEmission = New SectorEmission
                sector.Sector = s.@Name
                sector.Emissions = CDec(s.@Value)
                se.Add(sector)
            Next
            es.SectorValues = se
            results.Add(es)
        Next
        Return results
    End Function

    Private Function LoadEmissionsByCountry(ByVal xDoc As XDocument) As List(Of EmissionsByCountry)
        Dim results As List(Of EmissionsByCountry) = New List(Of EmissionsByCountry)
        For Each year As XElement In xDoc.Descendants("EmissionYear")
            Dim es As EmissionsByCountry = New EmissionsByCountry
            es.Year = year.@Year
            es.Source = year.Elements("Source").Value
            es.Unit = year.@Unit
            Dim se As List(Of CountryEmission) = New List(Of CountryEmission)
            ' Mirrors the sector loop, reading Country elements under Countries with a numeric
            ' Emissions attribute.
            For Each s As XElement In year.Elements("Countries").Descendants("Country")
                Dim sector As CountryEmission = New CountryEmission
                sector.Country = s.@Name
                sector.Emissions = CDec(s.@Emissions)
                se.Add(sector)
            Next
            es.CountryEmissions = se
            results.Add(es)
        Next
        Return results
    End Function

End Class
End Namespace
