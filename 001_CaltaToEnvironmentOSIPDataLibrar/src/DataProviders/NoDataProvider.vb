' Implements the data provider contract as a placeholder that yields nothing: its declared type is
' Object, GetData and GetODataURL both return Nothing, and validation accepts any parameter list.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders

    Public Class NoDataProvider
        Implements IDataProvider

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(Object)
            End Get
        End Property

        Function GetData(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Return Nothing
        End Function

        Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Return Nothing
        End Function

        ''' <summary>
        ''' Always reports success and leaves errorMessage untouched, so callers go straight on to
        ''' GetData.
        ''' </summary>
        Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class

End Namespace
