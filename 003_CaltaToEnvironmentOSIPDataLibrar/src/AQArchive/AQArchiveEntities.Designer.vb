Option Strict On
Option Explicit On


Namespace AQArchive
'''<summary>
'''There are no comments for AQArchiveEntities in the schema.
'''</summary>
Public Class AQArchiveEntities
    Inherits Global.System.Data.Services.Client.DataServiceContext
    '''<summary>
    '''Initialize a new AQArchiveEntities object.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub New(ByVal serviceRoot As Global.System.Uri)
        MyBase.New(serviceRoot)
        Me.ResolveName = AddressOf Me.ResolveNameFromType
        Me.ResolveType = AddressOf Me.ResolveTypeFromName
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
        If typeName.StartsWith("AQArchiveModel", StringComparison.OrdinalIgnoreCase) Then
            Return Me.GetType().Assembly.GetType(String.Concat(AQArchiveEntities.ROOTNAMESPACE + "AQArchive", typeName.Substring(14)), False)
        Else
            Return Nothing
        End If
    End Function
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
        If clientType.Namespace.Equals(AQArchiveEntities.ROOTNAMESPACE + "AQArchive", StringComparison.OrdinalIgnoreCase) Then
            Return "AQArchiveModel." + clientType.Name
        Else
            Return Nothing
        End If
    End Function
    '''<summary>
    '''There are no comments for Measurements in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property Measurements() As Global.System.Data.Services.Client.DataServiceQuery(Of Measurement)
        Get
            If (Me._Measurements Is Nothing) Then
                Me._Measurements = MyBase.CreateQuery(Of Measurement)("Measurements")
            End If
            Return Me._Measurements
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Measurements As Global.System.Data.Services.Client.DataServiceQuery(Of Measurement)
    '''<summary>
    '''There are no comments for CollectionMethods in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property CollectionMethods() As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionMethod)
        Get
            If (Me._CollectionMethods Is Nothing) Then
                Me._CollectionMethods = MyBase.CreateQuery(Of CollectionMethod)("CollectionMethods")
            End If
            Return Me._CollectionMethods
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CollectionMethods As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionMethod)
    '''<summary>
    '''There are no comments for CollectionTypes in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property CollectionTypes() As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionType)
        Get
            If (Me._CollectionTypes Is Nothing) Then
                Me._CollectionTypes = MyBase.CreateQuery(Of CollectionType)("CollectionTypes")
            End If
            Return Me._CollectionTypes
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CollectionTypes As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionType)
    '''<summary>
    '''There are no comments for DailyAverageMeasurements in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property DailyAverageMeasurements() As Global.System.Data.Services.Client.DataServiceQuery(Of DailyAverageMeasurement)
        Get
            If (Me._DailyAverageMeasurements Is Nothing) Then
                Me._DailyAverageMeasurements = MyBase.CreateQuery(Of DailyAverageMeasurement)("DailyAverageMeasurements")
            End If
            Return Me._DailyAverageMeasurements
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _DailyAverageMeasurements As Global.System.Data.Services.Client.DataServiceQuery(Of DailyAverageMeasurement)
    '''<summary>
    '''There are no comments for MonthlyAverageMeasurements in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property MonthlyAverageMeasurements() As Global.System.Data.Services.Client.DataServiceQuery(Of MonthlyAverageMeasurement)
        Get
            If (Me._MonthlyAverageMeasurements Is Nothing) Then
                Me._MonthlyAverageMeasurements = MyBase.CreateQuery(Of MonthlyAverageMeasurement)("MonthlyAverageMeasurements")
            End If
            Return Me._MonthlyAverageMeasurements
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _MonthlyAverageMeasurements As Global.System.Data.Services.Client.DataServiceQuery(Of MonthlyAverageMeasurement)
    '''<summary>
    '''There are no comments for Stations in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property Stations() As Global.System.Data.Services.Client.DataServiceQuery(Of Station)
        Get
            If (Me._Stations Is Nothing) Then
                Me._Stations = MyBase.CreateQuery(Of Station)("Stations")
            End If
            Return Me._Stations
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Stations As Global.System.Data.Services.Client.DataServiceQuery(Of Station)
    '''<summary>
    '''There are no comments for CollectionPeriods in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property CollectionPeriods() As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionPeriod)
        Get
            If (Me._CollectionPeriods Is Nothing) Then
                Me._CollectionPeriods = MyBase.CreateQuery(Of CollectionPeriod)("CollectionPeriods")
            End If
            Return Me._CollectionPeriods
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CollectionPeriods As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionPeriod)
    '''<summary>
    '''There are no comments for Exceedances in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property Exceedances() As Global.System.Data.Services.Client.DataServiceQuery(Of Exceedance)
        Get
            If (Me._Exceedances Is Nothing) Then
                Me._Exceedances = MyBase.CreateQuery(Of Exceedance)("Exceedances")
            End If
            Return Me._Exceedances
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Exceedances As Global.System.Data.Services.Client.DataServiceQuery(Of Exceedance)
    '''<summary>
    '''There are no comments for Parameters in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property Parameters() As Global.System.Data.Services.Client.DataServiceQuery(Of Parameter)
        Get
            If (Me._Parameters Is Nothing) Then
                Me._Parameters = MyBase.CreateQuery(Of Parameter)("Parameters")
            End If
            Return Me._Parameters
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Parameters As Global.System.Data.Services.Client.DataServiceQuery(Of Parameter)
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private Shared ROOTNAMESPACE As String = GetType(AQArchiveEntities).Namespace.Remove(GetType(AQArchiveEntities).Namespace.LastIndexOf("AQArchive"))
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToMeasurements(ByVal measurement As Measurement)
        MyBase.AddObject("Measurements", measurement)
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToCollectionMethods(ByVal collectionMethod As CollectionMethod)
        MyBase.AddObject("CollectionMethods", collectionMethod)
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToCollectionTypes(ByVal collectionType As CollectionType)
        MyBase.AddObject("CollectionTypes", collectionType)
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToDailyAverageMeasurements(ByVal dailyAverageMeasurement As DailyAverageMeasurement)
        MyBase.AddObject("DailyAverageMeasurements", dailyAverageMeasurement)
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToMonthlyAverageMeasurements(ByVal monthlyAverageMeasurement As MonthlyAverageMeasurement)
        MyBase.AddObject("MonthlyAverageMeasurements", monthlyAverageMeasurement)
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToStations(ByVal station As Station)
        MyBase.AddObject("Stations", station)
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToCollectionPeriods(ByVal collectionPeriod As CollectionPeriod)
        MyBase.AddObject("CollectionPeriods", collectionPeriod)
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToExceedances(ByVal exceedance As Exceedance)
        MyBase.AddObject("Exceedances", exceedance)
    End Sub
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToParameters(ByVal parameter As Parameter)
        MyBase.AddObject("Parameters", parameter)
    End Sub
End Class

End Namespace
