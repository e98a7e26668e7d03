Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
''' <summary>
''' Provides yearly water allocation and use for Oil Sands Projects.
''' </summary>
''' <remarks></remarks>
Public Class YearlyWaterAllocationAndUseProvider
    Implements IDataProvider

    ''' <summary>
    ''' Gets yearly Water Allocation and Use data (Projects and Water Allocations).
    ''' </summary>
    ''' <param name="parameters">Not used.</param>
    ''' <returns>List(Of Data.Objects.YearlyWaterAllocationAndUse)</returns>
    ''' <remarks></remarks>
    Public Function GetData(ByVal parameters As List(Of Parameter)) As Object Implements IDataProvider.GetData

        ' Parameters are ignored, so every call returns the full yearly set.
        Dim dq = New Data.DataQueries
        Return dq.GetYearlyWaterAllocationAndUse
    End Function

    Public Function GetODataURL(parameters As List(Of Parameter)) As ODataLinks Implements IDataProvider.GetODataURL
        Dim dq = New Data.DataQueries
        Dim model As New ODataLinks
        ' The order is fixed: the projects link first, then the water allocations link.
        model.ODataLink = {dq.GetOSProjectsODataURL, dq.GetWaterAllocationsODataURL}.ToList
        Return model
    End Function

    Public Function ValidateParameters(parameters As List(Of Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        ' Always valid, because GetData reads no parameters.
        Return True
    End Function

    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            Return GetType(List(Of Data.Objects.YearlyWaterAllocationAndUse))
        End Get

    End Property
End Class
End Namespace
