' Builds a production history for one oil sands project: its production records, display name,
' product description, id, and whether it has froth treatment. GetData picks the project from a
' "ProjectId" parameter or from the first of any "Project" parameters. When neither is given, it
' uses the first consolidated project that has production. GetODataURL points at the oil sands
' projects feed, and validation accepts any input.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports OS = CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace DataProviders

    Public Class YearlyProductionHistoryProvider
        Implements IDataProvider

        Function GetData(ByVal parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData
            Dim q = New Data.DataQueries
            Dim mineData = New ProductionHistory()
            ' FrothTreatment starts False and is switched on only when the chosen project lists at
            ' least one froth treatment entry. The "Project" parameter branch never sets it.
            mineData.FrothTreatment = False
            Dim mineParameters = parameters.GetParameters("Project")
            Dim mineParameter = parameters.GetParameter("ProjectId")
            If mineParameters.Count = 0 And mineParameter Is Nothing Then
                ' The default project is whichever comes first in the consolidated list of
                ' projects with production, so the result depends on that query's ordering.
                Dim firstMineId = q.GetConsolidatedProjectsWithProduction().First.Id
                mineData.ProductionData = q.GetProjectProductionById(firstMineId)
                Dim singleMine As OS.Project = q.GetProjectsById(firstMineId)
                mineData.ProjectName = singleMine.GetSingleProjectName()
                mineData.Product = singleMine.GetSingleProductionString()
                mineData.ProjectId = CStr(firstMineId)
                If (singleMine.FrothTreatment.Count > 0) Then
                    mineData.FrothTreatment = True
                End If
            Else
                If mineParameter IsNot Nothing Then
                    Dim mineId = CInt(parameters.GetParameter("ProjectId").Value)
                    ' Production is loaded only when CheckProjectMaxYear returns a positive year.
                    ' Otherwise ProjectId is cleared and the other fields keep their defaults.
                    Dim maxYear = q.CheckProjectMaxYear(mineId)
                    If maxYear > 0 Then
                        mineData.ProductionData = q.GetProjectProductionById(mineId)
                        Dim singleMine As OS.Project = q.GetProjectsById(mineId)
                        mineData.ProjectName = singleMine.GetSingleProjectName()
                        mineData.Product = singleMine.GetSingleProductionString()
                        mineData.ProjectId = CStr(mineId)
                        If (singleMine.FrothTreatment.Count > 0) Then
                            mineData.FrothTreatment = True
                        End If
                    Else
                        mineData.ProjectId = Nothing
                    End If
                Else
                    ' Only the first "Project" value is used, and it goes through
                    ' GetProjectProduction and GetProject rather than the by-id queries above.
                    ' ProjectId is not set in this branch.
                    Dim mines As List(Of Int32) = mineParameters.Select(Function(f) CInt(f.Value)).ToList()

                    If mines.Count > 0 Then
                        mineData.ProductionData = q.GetProjectProduction(mines.First)
                        Dim singleMine As OS.Project = q.GetProject(mines.First)
                        mineData.ProjectName = singleMine.Name
                        ' Product lists each distinct production type of the project's phases; for
                        ' example, phases typed A, B, A give "A and/or B".
                        Dim productions = (From ph In singleMine.Phases
                                           Where ph.ProductionType <> Nothing
                                           Select ph.ProductionType).Distinct()
                        mineData.Product = Join(productions.ToArray, " and/or ")
                    End If
                End If
            End If
            Return mineData

        End Function

        Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim q = New Data.DataQueries()
            Return New ODataLinks() With {.ODataLink = {q.GetOSProjectsODataURL(), Nothing}.ToList()}
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(ProductionHistory)
            End Get
        End Property

        Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class
End Namespace
