' Builds the species-at-risk details page for a modal window from an OData population service
' whose address comes from the app settings. The action reads two query values. It optionally
' loads one herd with its yearly populations, then loads one species with its populations and
' education links. It fills a single SpeciesAtRiskViewModel from these, and returns 404 when no
' species matches. Status colour lists are taken from one status query that is shared by the herd
' and species parts.
Imports System.Configuration
Imports System.Web.Mvc
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.ODataClientCode
Imports CaltaTo.Environment.OSIP.DataLibrary.Models

Namespace Controllers
Public Class SpeciesAtriskController
    Inherits System.Web.Mvc.Controller

    ' GET: /SpeciesAtrisk/SpeciesDetails
    Function SpeciesDetails() As ActionResult
        ' The local names are crossed: herdName holds the "speciesName" query value and is used
        ' later to match Species.Name, while speciesName holds the "herdName" query value and is
        ' used to match SpeciesHerd.HerdName.
        Dim herdName As String = Request.QueryString("speciesName")
        Dim speciesName As String = Request.QueryString("herdName")

        Dim speciesAtRisk As SpeciesHerd
        Dim speciesAtriskSummary As New SpeciesAtRiskViewModel
        Dim odataSvcUrl As New Uri(System.Configuration.ConfigurationManager.AppSettings("SpeciesAtriskPopulationService"))
        Dim allStatusList As New List(Of Status)
        Dim speciesData As New SpeciesAtRiskPopulationDataset(odataSvcUrl)
        ' All statuses are fetched once here and filtered by GroupId further down, for both herds
        ' and species.
        allStatusList = speciesData.Status.ToList()

        ' Get the species and population info
        Dim speciesAtRiskLatestPopulation As List(Of SpeciesPopulation)
        Dim speciesInformationLinkList As List(Of SpeciesEducationLink)
        Dim selectedSpecies As Species

        If (Not String.IsNullOrEmpty(speciesName)) Then
            ' Expand pulls in the species and yearly population rows in the same request, so they
            ' are available on the returned herd.
            speciesAtRisk = speciesData.SpeciesHerds.Expand("Species,SpeciesHerdPopulation").Where(Function(s) s.HerdName = speciesName).FirstOrDefault()
            If Not IsNothing(speciesAtRisk) Then
                speciesAtriskSummary.SpeciesHerdData = speciesAtRisk
                speciesAtriskSummary.SpeciesHerdPopulationData = speciesAtRisk.SpeciesHerdPopulation.OrderBy(Function(a) a.PopulationYear).ToList()
                ' Sorting by year makes the last element the latest: years 2015, 2018, 2021 give
                ' 2021. An empty list gives 0 for both the year and the population.
                speciesAtriskSummary.HerdLatestPopulationYear = If(speciesAtriskSummary.SpeciesHerdPopulationData.Count > 0, speciesAtriskSummary.SpeciesHerdPopulationData(speciesAtriskSummary.SpeciesHerdPopulationData.Count - 1).PopulationYear, 0)
                speciesAtriskSummary.HerdLatestPopulation = If(speciesAtriskSummary.SpeciesHerdPopulationData.Count > 0, speciesAtriskSummary.SpeciesHerdPopulationData(speciesAtriskSummary.SpeciesHerdPopulationData.Count - 1).Population, 0)
                speciesAtriskSummary.HerdPopulationStatusColourCodes = allStatusList.Where(Function(allStatus) allStatus.GroupId = 3).OrderBy(Function(allStatus) allStatus.SortOrder).ToList()
            End If
        Else

            ' The "Trumpeter Swan" default is used only when both query values are empty. If a
            ' herd is given without a species, the empty value is passed to the species lookup
            ' below.
            If (String.IsNullOrEmpty(herdName)) Then
                herdName = "Trumpeter Swan"
            End If

        End If

        ' A new dataset context is used for the species queries.
        speciesData = New SpeciesAtRiskPopulationDataset(odataSvcUrl)

        ' Loading the populations for species population and for each of its herd
        selectedSpecies = speciesData.Species.Expand("SpeciesPopulation,SpeciesEducationLinks").Where(Function(s) s.Name = herdName).FirstOrDefault()
        ' The herd filled in above is dropped when no species matches the name.
        If IsNothing(selectedSpecies) Then
            Return HttpNotFound()
        End If

        speciesAtriskSummary.SpeciesName = selectedSpecies.Name
        ' The icon is matched to the species by Id.
        speciesAtriskSummary.SpeciesIconSvgPath = speciesData.SpeciesIcons.Where(Function(s) (s.Id = selectedSpecies.Id)).FirstOrDefault().IconSVGPath
        speciesAtRiskLatestPopulation = selectedSpecies.SpeciesPopulation.OrderBy(Function(a) a.PopulationYear).ToList()
        speciesInformationLinkList = selectedSpecies.SpeciesEducationLinks.ToList()

        'to show the info in Information tab of the left panel

        speciesAtriskSummary.SpeciesData = selectedSpecies
        ' These latest values come from the last population after sorting by year. With no
        ' populations, the status and colour are Nothing and the year is 0.
        speciesAtriskSummary.SpeciesLatestCosewicStatus = If(speciesAtRiskLatestPopulation.Count > 0, speciesAtRiskLatestPopulation(speciesAtRiskLatestPopulation.Count() - 1).COSEWICStatus, Nothing)
        speciesAtriskSummary.SpeciesLatestCosewicStatusColour = If(speciesAtRiskLatestPopulation.Count > 0, speciesAtRiskLatestPopulation(speciesAtRiskLatestPopulation.Count() - 1).StatusColourCode, Nothing)
        speciesAtriskSummary.SpeciesLatestPopulationYear = If(speciesAtRiskLatestPopulation.Count > 0, speciesAtRiskLatestPopulation(speciesAtRiskLatestPopulation.Count() - 1).PopulationYear, 0)
        speciesAtriskSummary.SpeciesLatestPopulation = If(speciesAtRiskLatestPopulation.Count <= 0, New Nullable(Of Integer), speciesAtRiskLatestPopulation(speciesAtRiskLatestPopulation.Count() - 1).Population)
        speciesAtriskSummary.SpeciesPopulationStatusColourCodes = allStatusList.Where(Function(allStatus) allStatus.GroupId = 1).OrderBy(Function(allStatus) allStatus.SortOrder).ToList()
        speciesAtriskSummary.SpeciesPopulationData = speciesAtRiskLatestPopulation
        ' The education links are split by their exact LinkType text, each group sorted by
        ' SortOrder.
        speciesAtriskSummary.SpeciesInformationLinksData = (From links As SpeciesEducationLink In speciesInformationLinkList Where links.LinkType = "Information Link" Order By links.SortOrder Select links).ToList()
        speciesAtriskSummary.SpeciesReportAndViewLinksData = (From links As SpeciesEducationLink In speciesInformationLinkList Where links.LinkType = "Report and View Link" Order By links.SortOrder Select links).ToList()
        speciesAtriskSummary.SpeciesVideoLinksData = (From links As SpeciesEducationLink In speciesInformationLinkList Where links.LinkType = "Video Link" Order By links.SortOrder Select links).ToList()
        ' No SortOrder ordering is applied to shape file links.
        speciesAtriskSummary.SpeciesShapeFileLinksData = (From links As SpeciesEducationLink In speciesInformationLinkList Where links.LinkType = "Shape file Link" Select links).ToList()
        ' Renders the SpeciesDetails view with the "Modal" master.
        Return View("SpeciesDetails", "Modal", speciesAtriskSummary)
    End Function
End Class
End Namespace
