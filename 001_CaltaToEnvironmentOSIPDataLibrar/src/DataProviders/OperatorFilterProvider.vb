' Builds the option list for an operator filter. GetData loads every operator name from the data
' queries and marks which one is selected, using the request's "Operator" parameter when present.
' No OData link is offered, and every parameter set passes validation.
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.AppModels

Namespace DataProviders
    Public Class OperatorFilterProvider
        Implements IDataProvider

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(ValueList(Of String))
            End Get
        End Property

        Public Function GetData(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim q = New Data.DataQueries()

            Dim operatorTypeFilter = New ValueList(Of String)()
            operatorTypeFilter.Items = q.GetOperatorList()
            ' An empty string is the default selection and stays in place when no "Operator"
            ' parameter was supplied. A supplied value is copied as is, even when it is not one of
            ' the listed items.
            operatorTypeFilter.SelectedValue = String.Empty
            Dim filterParameter = parameters.GetParameter("Operator")
            If filterParameter IsNot Nothing Then
                operatorTypeFilter.SelectedValue = filterParameter.Value
            End If

            Return operatorTypeFilter

        End Function

        Function GetODataURL(ByVal parameters As System.Collections.Generic.List(Of Models.Parameter)) As Models.ProviderObjects.ODataLinks Implements IDataProvider.GetODataURL
            Dim q = New Data.DataQueries()

            Return Nothing

        End Function

        Public Function ValidateParameters(parameters As System.Collections.Generic.List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Return True
        End Function
    End Class

End Namespace
