' Builds the list of water-quality variables available for river or lake stations, and marks the
' requested variable as selected. It uses the same catalogue queries and the same FieldName
' matching as the water-quality data provider, so a variable selected here resolves to the same
' entry there. Only StationType is validated. Variable is optional and only affects the selection.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects

Namespace DataProviders
    Public Class WaterQualityVariableFilterProvider
        Implements IDataProvider

        Public Function GetData(parameters As List(Of Models.Parameter)) As Object Implements IDataProvider.GetData
            Dim stationTypeParameter = parameters.GetParameter("StationType")
            Dim dataQuery As New DataQueries
            Dim data As New ValueList(Of WaterQualityVariable)

            ' Validation limits StationType to river or lake, so exactly one branch fills Items.
            Select Case stationTypeParameter.Value.ToLower
                Case "river"
                    data.Items = dataQuery.GetWaterQualityRiverVariables()
                Case "lake"
                    data.Items = dataQuery.GetWaterQualityLakeVariables()
            End Select

            Dim variableParameter = parameters.GetParameter("Variable")
            If variableParameter IsNot Nothing Then
                ' The FieldName match is exact. If Variable is absent or matches no entry,
                ' SelectedValue keeps whatever value the new ValueList started with.
                Dim item = data.Items.FirstOrDefault(Function(i) i.FieldName = variableParameter.Value)
                If item IsNot Nothing Then data.SelectedValue = item
            End If

            Return data
        End Function

        Public Function GetODataURL(parameters As List(Of Models.Parameter)) As ODataLinks Implements IDataProvider.GetODataURL
            Return Nothing
        End Function

        Public ReadOnly Property Type As Object Implements IDataProvider.Type
            Get
                Return GetType(ValueList(Of WaterQualityVariable))
            End Get
        End Property

        ''' <summary>
        ''' StationType must be present and be river or lake, compared case-insensitively. Nothing
        ''' else is checked.
        ''' </summary>
        Public Function ValidateParameters(parameters As List(Of Models.Parameter), ByRef errorMessage As String) As Boolean Implements IDataProvider.ValidateParameters
            Dim stationTypeParameter = parameters.GetParameter("StationType")

            If stationTypeParameter Is Nothing Then
                errorMessage = "No Station Type specified"
                Return False
            End If

            If Not (stationTypeParameter.Value.ToLower = "river" Or stationTypeParameter.Value.ToLower = "lake") Then
                errorMessage = "Invalid station type specified."
                Return False
            End If

            Return True
        End Function
    End Class
End Namespace
