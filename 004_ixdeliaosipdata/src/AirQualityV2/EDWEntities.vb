' Acts as the client context for the EDW data service. Each read-only query property creates a
' query for one named entity set on first read and caches it. Each AddTo method queues a new
' object for insertion into the same set. The constructor wires two resolver callbacks that
' translate between classes in this namespace and the service's EDWModel type names, using the
' shared ROOTNAMESPACE prefix. Query properties and AddTo methods share state only through the
' base context. Added objects are tracked there until the base class saves changes.
Imports System.Collections.Generic
Imports System

Namespace AirQualityV2
''' <summary>
''' Change tracking, query building and request sending come from DataServiceContext. The shown
''' members add only entity-set names and the mapping of type names.
''' </summary>
Public Class EDWEntities
    Inherits Global.System.Data.Services.Client.DataServiceContext
    ''' <summary>
    ''' Holds everything before the last "AirQualityV2" in this class's namespace. For example,
    ''' ixdelia.osip.data.AirQualityV2 gives ixdelia.osip.data. with the trailing dot kept. If the
    ''' namespace no longer contained AirQualityV2, LastIndexOf would return -1 and Remove would
    ''' throw, so the class would fail to initialise.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private Shared ROOTNAMESPACE As String = GetType(EDWEntities).Namespace.Remove(GetType(EDWEntities).Namespace.LastIndexOf("AirQualityV2"))

    ''' <summary>
    ''' The resolvers are assigned in the constructor, before any query can run. The base class
    ''' consults them when it turns responses into objects and objects into requests.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub New(ByVal serviceRoot As Global.System.Uri)
        MyBase.New(serviceRoot)
        ' Outgoing direction: a client class such as Station is sent to the service as
        ' EDWModel.Station.
        Me.ResolveName = AddressOf ResolveNameFromType
        ' Incoming direction: a server type name from a response is turned back into a class of
        ' this assembly.
        Me.ResolveType = AddressOf ResolveTypeFromName
    End Sub

    ''' <summary>
    ''' Maps a service type name to a class in this assembly. "EDWModel" is 8 characters long, so
    ''' Substring(8) keeps the dot: "EDWModel.Station" becomes ".Station", then
    ''' ixdelia.osip.data.AirQualityV2.Station.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
        ' The prefix test ignores case, so edwmodel.Station also passes. Substring(8) keeps the
        ' remainder exactly as written, and the lookup below finds Station only if ".Station" has
        ' the class's exact casing.
        If (typeName.StartsWith("EDWModel", Global.System.StringComparison.OrdinalIgnoreCase) = True) Then
            ' throwOnError is False, so an unknown name such as EDWModel.Unknown yields Nothing
            ' instead of an exception. The full name is built as ROOTNAMESPACE, then
            ' "AirQualityV2", then the remainder, for example ".Station".
            Return Me.GetType().Assembly.GetType(String.Concat(ROOTNAMESPACE & "AirQualityV2", typeName.Substring(8)), False)
        End If
        ' Type names that do not start with EDWModel are not mapped here.
        Return Nothing
    End Function

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
        ' A class is mapped only when its namespace equals ROOTNAMESPACE followed by AirQualityV2,
        ' ignoring case. A class in a nested or sibling namespace gets Nothing.
        If (clientType.Namespace.Equals(String.Concat(ROOTNAMESPACE, "AirQualityV2"), Global.System.StringComparison.OrdinalIgnoreCase) = True) Then
            ' Only the bare class name is used, so renaming a class here changes the type name
            ' sent to the service to EDWModel plus the new name.
            Return "EDWModel." & clientType.Name
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Each query property follows the same pattern. The first read calls CreateQuery with the
    ''' entity-set name and stores the result in the paired field, and later reads return that same
    ''' object. The set name goes into the request address, so it must match the service's name
    ''' exactly.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property Parameters() As Global.System.Data.Services.Client.DataServiceQuery(Of Parameter)
        Get
            If (Me._Parameters Is Nothing) Then
                Me._Parameters = MyBase.CreateQuery(Of Parameter)("Parameters")
            End If
            Return Me._Parameters
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing until Parameters is first read, then keeps the same query for the life of the
    ''' context.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Parameters As Global.System.Data.Services.Client.DataServiceQuery(Of Parameter)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property StationMeasurements() As Global.System.Data.Services.Client.DataServiceQuery(Of StationMeasurement)
        Get
            If (Me._StationMeasurements Is Nothing) Then
                Me._StationMeasurements = MyBase.CreateQuery(Of StationMeasurement)("StationMeasurements")
            End If
            Return Me._StationMeasurements
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _StationMeasurements As Global.System.Data.Services.Client.DataServiceQuery(Of StationMeasurement)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property Stations() As Global.System.Data.Services.Client.DataServiceQuery(Of Station)
        Get
            ' Because the cached query is shared, LINQ operators applied to it build new queries
            ' and leave this one unchanged for the next caller.
            If (Me._Stations Is Nothing) Then
                Me._Stations = MyBase.CreateQuery(Of Station)("Stations")
            End If
            Return Me._Stations
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Stations As Global.System.Data.Services.Client.DataServiceQuery(Of Station)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property Airsheds() As Global.System.Data.Services.Client.DataServiceQuery(Of Airshed)
        Get
            If (Me._Airsheds Is Nothing) Then
                Me._Airsheds = MyBase.CreateQuery(Of Airshed)("Airsheds")
            End If
            Return Me._Airsheds
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Airsheds As Global.System.Data.Services.Client.DataServiceQuery(Of Airshed)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property Zones() As Global.System.Data.Services.Client.DataServiceQuery(Of Zone)
        Get
            If (Me._Zones Is Nothing) Then
                Me._Zones = MyBase.CreateQuery(Of Zone)("Zones")
            End If
            Return Me._Zones
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Zones As Global.System.Data.Services.Client.DataServiceQuery(Of Zone)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property Communities() As Global.System.Data.Services.Client.DataServiceQuery(Of Community)
        Get
            If (Me._Communities Is Nothing) Then
                Me._Communities = MyBase.CreateQuery(Of Community)("Communities")
            End If
            Return Me._Communities
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Communities As Global.System.Data.Services.Client.DataServiceQuery(Of Community)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property ObjectiveColors() As Global.System.Data.Services.Client.DataServiceQuery(Of ObjectiveColor)
        Get
            If (Me._ObjectiveColors Is Nothing) Then
                Me._ObjectiveColors = MyBase.CreateQuery(Of ObjectiveColor)("ObjectiveColors")
            End If
            Return Me._ObjectiveColors
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _ObjectiveColors As Global.System.Data.Services.Client.DataServiceQuery(Of ObjectiveColor)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property CommunityMeasurements() As Global.System.Data.Services.Client.DataServiceQuery(Of CommunityMeasurement)
        Get
            If (Me._CommunityMeasurements Is Nothing) Then
                Me._CommunityMeasurements = MyBase.CreateQuery(Of CommunityMeasurement)("CommunityMeasurements")
            End If
            Return Me._CommunityMeasurements
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _CommunityMeasurements As Global.System.Data.Services.Client.DataServiceQuery(Of CommunityMeasurement)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property CommunityAQHIs() As Global.System.Data.Services.Client.DataServiceQuery(Of CommunityAQHI)
        Get
            If (Me._CommunityAQHIs Is Nothing) Then
                Me._CommunityAQHIs = MyBase.CreateQuery(Of CommunityAQHI)("CommunityAQHIs")
            End If
            Return Me._CommunityAQHIs
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _CommunityAQHIs As Global.System.Data.Services.Client.DataServiceQuery(Of CommunityAQHI)

    ''' <summary>
    ''' Date is bracketed because it is a Visual Basic keyword. The brackets name the entity class
    ''' Date in this namespace, not the built-in date type.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property Dates() As Global.System.Data.Services.Client.DataServiceQuery(Of [Date])
        Get
            If (Me._Dates Is Nothing) Then
                Me._Dates = MyBase.CreateQuery(Of [Date])("Dates")
            End If
            Return Me._Dates
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Dates As Global.System.Data.Services.Client.DataServiceQuery(Of [Date])

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property Times() As Global.System.Data.Services.Client.DataServiceQuery(Of Time)
        Get
            If (Me._Times Is Nothing) Then
                Me._Times = MyBase.CreateQuery(Of Time)("Times")
            End If
            Return Me._Times
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Times As Global.System.Data.Services.Client.DataServiceQuery(Of Time)

    ''' <summary>
    ''' The property, its entity set and its element class all share the name HistoryDays. In a type
    ''' position such as Of HistoryDays, the name refers to the class.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public ReadOnly Property HistoryDays() As Global.System.Data.Services.Client.DataServiceQuery(Of HistoryDays)
        Get
            If (Me._HistoryDays Is Nothing) Then
                Me._HistoryDays = MyBase.CreateQuery(Of HistoryDays)("HistoryDays")
            End If
            Return Me._HistoryDays
        End Get
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _HistoryDays As Global.System.Data.Services.Client.DataServiceQuery(Of HistoryDays)

    ''' <summary>
    ''' Each AddTo method hands the object to AddObject under the same set name that the matching
    ''' query property uses, and the context marks it as added. Nothing reaches the service until
    ''' changes are saved. AddObject throws if the same instance is already tracked by this context.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToParameters(ByVal parameter As Parameter)
        MyBase.AddObject("Parameters", parameter)
    End Sub

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToStationMeasurements(ByVal stationMeasurement As StationMeasurement)
        MyBase.AddObject("StationMeasurements", stationMeasurement)
    End Sub

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToStations(ByVal station As Station)
        MyBase.AddObject("Stations", station)
    End Sub

    ''' <summary>
    ''' Only the airshed itself is added. Its Stations collection is not walked, so related stations
    ''' need their own AddToStations calls and links.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToAirsheds(ByVal airshed As Airshed)
        MyBase.AddObject("Airsheds", airshed)
    End Sub

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToZones(ByVal zone As Zone)
        MyBase.AddObject("Zones", zone)
    End Sub

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToCommunities(ByVal community As Community)
        MyBase.AddObject("Communities", community)
    End Sub

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToObjectiveColors(ByVal objectiveColor As ObjectiveColor)
        MyBase.AddObject("ObjectiveColors", objectiveColor)
    End Sub

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToCommunityMeasurements(ByVal communityMeasurement As CommunityMeasurement)
        MyBase.AddObject("CommunityMeasurements", communityMeasurement)
    End Sub

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToCommunityAQHIs(ByVal communityAQHI As CommunityAQHI)
        MyBase.AddObject("CommunityAQHIs", communityAQHI)
    End Sub

    ''' <summary>
    ''' The parameter name is bracketed for the same keyword reason as the Dates query.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToDates(ByVal [date] As [Date])
        MyBase.AddObject("Dates", [date])
    End Sub

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToTimes(ByVal time As Time)
        MyBase.AddObject("Times", time)
    End Sub

    ''' <summary>
    ''' The set name here must stay identical to the one in the HistoryDays query property.
    ''' Otherwise added objects and queried objects would belong to different sets.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Sub AddToHistoryDays(ByVal historyDays As HistoryDays)
        MyBase.AddObject("HistoryDays", historyDays)
    End Sub

End Class
End Namespace
