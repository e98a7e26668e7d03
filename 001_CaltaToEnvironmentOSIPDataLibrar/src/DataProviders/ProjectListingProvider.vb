Namespace DataProviders
''' <summary>
''' Provider for the project list. It takes no parameters and has no OData link.
''' </summary>
Public Class ProjectListingProvider
    Implements IDataProvider

    ''' <summary>
    ''' Gets the list of projects
    ''' </summary>
    ''' <param name="parameters">Not used</param>
    ''' <returns>List of ProjectInformation objects</returns>
    ''' <remarks></remarks>
    Public Function GetData(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
        ' Parameters are ignored, so every call returns the full list.
        Dim d As New Data.DataQueries
        Return d.GetProjectList()
    End Function

    ''' <summary>
    ''' Validate the parameters before retrieving data
    ''' </summary>
    ''' <param name="parameters">The parameters to validate</param>
    ''' <param name="errorMessage">Any error messages to pass back to the user. This param is passed by reference.</param>
    ''' <returns>True if the parameters passed validation, False otherwise</returns>
    ''' <remarks></remarks>
    Public Function ValidateParameters(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing because this provider exposes no OData link.
    ''' </summary>
    Public Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
        Return Nothing
    End Function

    ''' <summary>
    ''' Get the type of object the provider returns
    ''' </summary>
    ''' <value></value>
    ''' <returns>Type of object the provider returns</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Type As Object Implements IDataProvider.Type
        Get
            ' Callers should expect GetData to return a list of ProjectInformation.
            Return GetType(List(Of Data.Objects.ProjectInformation))
        End Get
    End Property

End Class
End Namespace
