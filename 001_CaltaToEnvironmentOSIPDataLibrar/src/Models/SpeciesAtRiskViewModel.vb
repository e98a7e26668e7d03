' Bundles what a species at risk page shows: the species record, its latest COSEWIC status and
' colour, latest population year and count, link lists sorted by kind, and status colour codes. A
' second group carries the same population details for a herd.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.ODataClientCode

Namespace Models
  Public Class SpeciesAtRiskViewModel
    Public Property SpeciesData As Species
    Public Property SpeciesLatestCosewicStatus As String
    Public Property SpeciesLatestCosewicStatusColour As String
    Public Property SpeciesName As String
    ''' <summary>
    ''' Nullable, so no known population year or count is kept as Nothing rather than zero.
    ''' </summary>
    Public Property SpeciesLatestPopulationYear As Integer?
    Public Property SpeciesLatestPopulation As Integer?
    Public Property SpeciesIconSvgPath As String
    Public Property SpeciesPopulationData As List(Of SpeciesPopulation)
    Public Property SpeciesInformationLinksData As List(Of SpeciesEducationLink)
    Public Property SpeciesReportAndViewLinksData As List(Of SpeciesEducationLink)
    Public Property SpeciesVideoLinksData As List(Of SpeciesEducationLink)
    Public Property SpeciesShapeFileLinksData As List(Of SpeciesEducationLink)
    Public Property SpeciesPopulationStatusColourCodes As List(Of Status)

    Public Property SpeciesHerdData As SpeciesHerd
    Public Property SpeciesHerdPopulationData As List(Of SpeciesHerdPopulation)
    Public Property HerdLatestPopulationYear As Integer?
    Public Property HerdLatestPopulation As Integer?
    Public Property HerdPopulationStatusColourCodes As List(Of Status)
  End Class

  ''' <summary>
  ''' A list of choices together with the one currently selected.
  ''' </summary>
  Public Class ValueList(Of T)
    Public Property Items As List(Of T)
    Public Property SelectedValue As T
  End Class

End Namespace
