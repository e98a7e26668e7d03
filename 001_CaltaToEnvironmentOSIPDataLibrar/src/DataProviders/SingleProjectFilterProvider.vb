' Builds the project picker list for a report: GetData chooses a project set from the optional
' "ProjectSet" parameter and adjusts some sets. It then wraps the result in a ValueList and
' preselects the entry whose Id matches a numeric "ProjectId" parameter. A fresh DataQueries is
' created per call, so no state carries over between calls.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
Public Class SingleProjectFilterProvider
    Implements IDataProvider


    Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        Dim results As List(Of ConsolidatedProject)
        Dim dataQuery As DataQueries = New DataQueries


        Dim list As New ValueList(Of ConsolidatedProject)

        'If the query paramters have ProjectSet specified then use the specified set, else default to getAllProjects

        Dim projectSetParameter = parameters.GetParameter("ProjectSet")

        ' A missing "ProjectSet" and an unrecognised value both fall through to
        ' GetAllConsolidatedProjects.
        If projectSetParameter IsNot Nothing Then
            'Select the desired set of projects based on the type of report
            Select Case projectSetParameter.Value.ToLower
                Case "sger"

                    ' Rows whose ProjectIdentifier is 20, 40, 41, 16 or 19 are dropped; the filter
                    ' tests ProjectIdentifier, not Id.
                    results = dataQuery.GetConsolidatedProjectsReportingToSGER()

                    'Note: Add "Mildred Lake and Aurora" to the list
                    results = results.Where(Function(p) p.ProjectIdentifier <> 20 AndAlso p.ProjectIdentifier <> 40 AndAlso p.ProjectIdentifier <> 41 _
                                          AndAlso p.ProjectIdentifier <> 16 AndAlso p.ProjectIdentifier <> 19).ToList()

                    ' Only Id, Name and Operator are set; Id -1 lets a "ProjectId" of -1 preselect
                    ' this row.
                    Dim alberta_upgrading As New ConsolidatedProject() With {.Id = -1, .Name = "Mildred Lake and Aurora", .[Operator] = "Syncrude"}
                    results.Add(alberta_upgrading)

                    ' Sorting by Operator then Name places the appended row alphabetically instead
                    ' of last; Distinct relies on ConsolidatedProject's own equality.
                    results = results.OrderBy(Function(p) p.[Operator]).ThenBy(Function(p) p.Name).Distinct().ToList()

                Case "sger/sgrr"

                    ' Same steps as "sger", but the exclusions here are 20, 40, 41 and 3, so 16
                    ' and 19 remain.
                    results = dataQuery.GetConsolidatedProjectsReportingToSGERSGRR()

                    'Note: Add "Mildred Lake and Aurora" to the list
                    results = results.Where(Function(p) p.ProjectIdentifier <> 20 AndAlso p.ProjectIdentifier <> 40 AndAlso p.ProjectIdentifier <> 41 _
                                          AndAlso p.ProjectIdentifier <> 3).ToList()

                    Dim alberta_upgrading As New ConsolidatedProject() With {.Id = -1, .Name = "Mildred Lake and Aurora", .[Operator] = "Syncrude"}
                    results.Add(alberta_upgrading)

                    results = results.OrderBy(Function(p) p.[Operator]).ThenBy(Function(p) p.Name).Distinct().ToList()

                Case "ghg"

                    ' Only the three shared identifiers 20, 40 and 41 are excluded for "ghg".
                    results = dataQuery.GetConsolidatedProjectsReportingGHG()

                    'Note: Add "Mildred Lake and Aurora" to the list
                    results = results.Where(Function(p) p.ProjectIdentifier <> 20 AndAlso p.ProjectIdentifier <> 40 AndAlso p.ProjectIdentifier <> 41).ToList()

                    Dim alberta_upgrading As New ConsolidatedProject() With {.Id = -1, .Name = "Mildred Lake and Aurora", .[Operator] = "Syncrude"}
                    results.Add(alberta_upgrading)

                    results = results.OrderBy(Function(p) p.[Operator]).ThenBy(Function(p) p.Name).Distinct().ToList()

                Case "wateruseintensity"
                    ' This branch and "production" return the query result unchanged, with no
                    ' added rows or sorting.
                    results = dataQuery.GetConsolidatedProjectsWithWaterUseIntensity()

                Case "wateruse"
                    ' Summary rows use Ids -1 to -4, so a "ProjectId" of -2 selects "Mines".
                    Dim summaryOptions As New List(Of ConsolidatedProject)
                    summaryOptions.Add(New ConsolidatedProject() With {.Id = -1, .Name = "Projects", .[Operator] = "All"})
                    summaryOptions.Add(New ConsolidatedProject() With {.Id = -2, .Name = "Mines", .[Operator] = "All"})
                    summaryOptions.Add(New ConsolidatedProject() With {.Id = -3, .Name = "In-Situ", .[Operator] = "All"})
                    summaryOptions.Add(New ConsolidatedProject() With {.Id = -4, .Name = "Integrated In-Situ", .[Operator] = "All"})

                    results = dataQuery.GetConsolidatedProjectsWithWaterUse()
                    ' Inserting at index 0 keeps the four summary rows first, in their listed
                    ' order.
                    results.InsertRange(0, summaryOptions)

                Case "production"
                    results = dataQuery.GetConsolidatedProjectsWithProduction()

                Case Else
                    results = dataQuery.GetAllConsolidatedProjects()
            End Select
        Else
            'No parameters specified so use DEFAULT set of projects (currently all projects)
            results = dataQuery.GetAllConsolidatedProjects()
        End If


        list.Items = results

        Dim selectedProjectId As Models.Parameter = parameters.GetParameter("ProjectId")

        If selectedProjectId IsNot Nothing Then
            ' A decimal such as "2.5" passes IsNumeric and CInt rounds it to 2; no match leaves
            ' SelectedValue as Nothing.
            If (IsNumeric(selectedProjectId.Value)) Then
                list.SelectedValue = results.FirstOrDefault(Function(p) p.Id = CInt(selectedProjectId.Value))
            End If
        End If
        Return list
    End Function

    ''' <summary>
    ''' Returns the projects OData URL plus a Nothing second entry; parameters are not read.
    ''' </summary>
    Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        Dim dataQueryClass = New DataQueries()
        Dim dataProviderObject = New ODataLinks()
        dataProviderObject.ODataLink = New String() {
            dataQueryClass.GetOSProjectsODataURL(),
            Nothing
        }.ToList()
        Return dataProviderObject
    End Function

    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(ValueList(Of ConsolidatedProject))
        End Get
    End Property

    ''' <summary>
    ''' Every parameter list is accepted and errorMessage is never set.
    ''' </summary>
    Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        Return True
    End Function
End Class
End Namespace
