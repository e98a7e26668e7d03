' Builds an EmissionsIntensityHistory for one project. GetData settles on a project id from the
' Project or ProjectId parameter. If neither is given, it uses the first consolidated project that
' reports to SGER. It then fills the intensities, name, production string and froth-treatment flag
' through DataQueries. Ids -1, 3 and 4 are reported as project 51, and projects 3 and 4 also feed
' the froth flag. GetODataURL lists two OData feeds, and ValidateParameters accepts any input.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data

Namespace DataProviders

  Public Class EmissionsIntensityProvider
    Implements IDataProvider

    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData

      Dim dataManager As New DataQueries
      Dim projectEmissionsIntensity As New EmissionsIntensityHistory

      'can be a project name or a project id
      Dim projectName = parameters.GetParameter("Project")
      Dim projectId = parameters.GetParameter("ProjectId")

      ' Project wins over ProjectId. Its value goes through CInt, so a non-numeric Project throws.
      ' The method then calls itself with that id as the only parameter, and every other parameter
      ' is dropped.
      If projectName IsNot Nothing Then
        'see if we can get the project ID with project name
        Dim projectIdFromName As Integer = CInt(projectName.Value)
        Return GetData(New List(Of Models.Parameter) From {New Models.Parameter With {.Name = "ProjectId", .Value = CStr(projectIdFromName)}})
      Else
        Dim qid As Integer = 0
        ' First throws if no consolidated project reports to SGER.
        If projectId Is Nothing Then
          'get the first project that reports to SGER
          Dim consProject = (From c In dataManager.GetConsolidatedProjectsReportingToSGER).First
          qid = consProject.Id
        Else
          qid = CInt(parameters.GetParameter("ProjectId").Value)
          Dim additionalProjectsRequiringExternalEstimates As Integer() = {-1, 3, 4}
          ' For example, ProjectId 4 becomes qid 51. FrothTreatment is set to True if project 3 or
          ' project 4 has any froth treatment entries.
          If additionalProjectsRequiringExternalEstimates.Contains(qid) Then
            Dim muskegProject = dataManager.GetProjectsById(3)
            If muskegProject.FrothTreatment.Count > 0 Then projectEmissionsIntensity.FrothTreatment = True
            Dim liteProject = dataManager.GetProjectsById(4)
            If liteProject.FrothTreatment.Count > 0 Then projectEmissionsIntensity.FrothTreatment = True
            qid = 51
          End If
        End If

        projectEmissionsIntensity.Intensities = dataManager.GetEmissionsIntensityByProjectId(qid)
        Dim proj = dataManager.GetProjectsById(qid)
        projectEmissionsIntensity.ProjectName = dataManager.GetClimateChangeNameByProjectId(qid)
        projectEmissionsIntensity.Produces = proj.GetSingleProductionString
        projectEmissionsIntensity.ProjectId = CStr(qid)
        ' The flag is only ever changed to True, so a True set from projects 3 or 4 stays even
        ' when project 51 itself has none.
        If Not projectEmissionsIntensity.FrothTreatment And proj.FrothTreatment.Count > 0 Then projectEmissionsIntensity.FrothTreatment = True
      End If

      Return projectEmissionsIntensity
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
      Dim dataManager As New DataQueries
      Dim odataList As New ODataLinks
      odataList.ODataLink = {dataManager.GetOSProjectsODataURL, dataManager.GetClimateChangeODataURL}.ToList
      Return odataList
    End Function

    ReadOnly Property Type As Object Implements IDataProvider.Type
      Get
        Return GetType(EmissionsIntensityHistory)
      End Get
    End Property

    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
      Return True
    End Function
  End Class

End Namespace
