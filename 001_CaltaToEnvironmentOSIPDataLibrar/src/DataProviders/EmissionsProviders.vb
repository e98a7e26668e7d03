' Three parameterless IDataProvider implementations each return the latest emissions data set from
' a new EmissionsManager: Canada by sector, Alberta by sector, and international emissions by
' country. None of them reads its parameters, every ValidateParameters returns True, and every
' GetODataURL returns Nothing. Because of this, each provider gives the same result no matter what
' the request contains.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.GHGEmissions

Namespace DataProviders

  ''' <summary>
  ''' Returns the latest Canadian emissions broken down by sector, ignoring any parameters passed
  ''' in.
  ''' </summary>
  Public Class CanadaEmissionsBySectorProvider
    Implements IDataProvider

    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
      Dim emissionsManager As New EmissionsManager
      Return emissionsManager.GetLatestCanadaEmissionsBySector
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
      'until this provider can be moved under the datalibrary, it will not be available via odata
      Return Nothing
    End Function

    ''' <summary>
    ''' The Canada and Alberta providers both report EmissionsBySector, so Type alone cannot tell
    ''' which of the two produced a result.
    ''' </summary>
    ReadOnly Property Type As Object Implements IDataProvider.Type
      Get
        Return GetType(EmissionsBySector)
      End Get
    End Property

    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
      Return True
    End Function
  End Class

  ''' <summary>
  ''' Returns the latest Alberta emissions by sector through the same path as the Canada provider,
  ''' with a different EmissionsManager call.
  ''' </summary>
  Public Class AlbertaEmissionsBySectorProvider
    Implements IDataProvider
    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
      Dim emissionsManager As New EmissionsManager
      Return emissionsManager.GetLatestAlbertaEmissionsBySector
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
      'until this provider can be moved under the datalibrary, it will not be available via odata
      Return Nothing
    End Function

    ReadOnly Property Type As Object Implements IDataProvider.Type
      Get
        Return GetType(EmissionsBySector)
      End Get
    End Property

    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
      Return True
    End Function
  End Class

  ''' <summary>
  ''' Returns the latest international emissions as EmissionsByCountry, ignoring any parameters.
  ''' </summary>
  Public Class InternationalEmissionsProvider
    Implements IDataProvider

    Function GetData(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
      Dim emissionsManager As New EmissionsManager
      Return emissionsManager.GetLatestInternationalEmissions
    End Function

    Function GetODataURL(parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
      'until this provider can be moved under the datalibrary, it will not be available via odata
      Return Nothing
    End Function

    ReadOnly Property Type As Object Implements IDataProvider.Type
      Get
        Return GetType(EmissionsByCountry)
      End Get
    End Property

    Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
      Return True
    End Function
  End Class
End Namespace
