' Gives a client context for an OData service whose entity sets are exposed here as queries and
' add methods. The constructor installs two resolvers that translate between server type names
' prefixed "EDWModel" and client classes in this assembly's AQHI namespace, using a root prefix
' computed once per type. Each query property builds its DataServiceQuery on first read and caches
' it in a private field. Each AddTo method queues a new entity in the context under the matching
' entity set name.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.Data.Services.Client

Namespace AQHI
    Public Class EDWEntities
        Inherits DataServiceContext

        ''' <summary>
        ''' Cuts the namespace at the last occurrence of "AQHI", keeping only what comes before it;
        ''' for a namespace "Calta.AQHI" this gives "Calta.", and for a bare "AQHI" it gives an
        ''' empty string, so both resolvers rebuild the full namespace by appending "AQHI".
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private Shared ROOTNAMESPACE As String = GetType(EDWEntities).Namespace.Remove(GetType(EDWEntities).Namespace.LastIndexOf("AQHI"))

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub New(ByVal serviceRoot As Uri)
            MyBase.New(serviceRoot)
            ' The resolvers are wired before any query or add call can run, so every entity this
            ' context reads or writes is named through them.
            Me.ResolveName = AddressOf Me.ResolveNameFromType
            Me.ResolveType = AddressOf Me.ResolveTypeFromName
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Protected Function ResolveTypeFromName(ByVal typeName As String) As Type
            ' The prefix test ignores case, and Substring(8) drops exactly the eight characters of
            ' "EDWModel" but keeps the dot that follows.
            If typeName.StartsWith("EDWModel", StringComparison.OrdinalIgnoreCase) Then
                ' For "EDWModel.Station" and root "Calta." this looks up "Calta.AQHI.Station"; the
                ' False argument makes GetType return Nothing instead of throwing when no such
                ' class exists in this assembly.
                Return Me.GetType().Assembly.GetType(String.Concat(ROOTNAMESPACE & "AQHI", typeName.Substring(8)), False)
            Else
                ' Server names without the model prefix get no client type from this resolver.
                Return Nothing
            End If
        End Function

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Protected Function ResolveNameFromType(ByVal clientType As Type) As String
            ' Only types whose namespace equals the AQHI namespace exactly, ignoring case, are
            ' mapped; classes in nested namespaces under it fall to the Nothing branch.
            If clientType.Namespace.Equals(ROOTNAMESPACE & "AQHI", StringComparison.OrdinalIgnoreCase) Then
                ' This reverses ResolveTypeFromName: a client class "Calta.AQHI.Station" is sent
                ' to the server as "EDWModel.Station".
                Return "EDWModel." & clientType.Name
            Else
                Return Nothing
            End If
        End Function

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Parameters() As DataServiceQuery(Of Parameter)
            Get
                ' The query is created only on first access and then reused, so repeated reads of
                ' this property return the same DataServiceQuery instance; the same pattern holds
                ' for every query property below.
                If Me._Parameters Is Nothing Then
                    ' The string must match the server's entity set name, because CreateQuery uses
                    ' it to build the request path.
                    Me._Parameters = MyBase.CreateQuery(Of Parameter)("Parameters")
                End If
                Return Me._Parameters
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Parameters As DataServiceQuery(Of Parameter)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property StationMeasurements() As DataServiceQuery(Of StationMeasurement)
            Get
                If Me._StationMeasurements Is Nothing Then
                    Me._StationMeasurements = MyBase.CreateQuery(Of StationMeasurement)("StationMeasurements")
                End If
                Return Me._StationMeasurements
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _StationMeasurements As DataServiceQuery(Of StationMeasurement)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Stations() As DataServiceQuery(Of Station)
            Get
                If Me._Stations Is Nothing Then
                    Me._Stations = MyBase.CreateQuery(Of Station)("Stations")
                End If
                Return Me._Stations
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Stations As DataServiceQuery(Of Station)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Airsheds() As DataServiceQuery(Of Airshed)
            Get
                If Me._Airsheds Is Nothing Then
                    Me._Airsheds = MyBase.CreateQuery(Of Airshed)("Airsheds")
                End If
                Return Me._Airsheds
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Airsheds As DataServiceQuery(Of Airshed)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Zones() As DataServiceQuery(Of Zone)
            Get
                If Me._Zones Is Nothing Then
                    Me._Zones = MyBase.CreateQuery(Of Zone)("Zones")
                End If
                Return Me._Zones
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Zones As DataServiceQuery(Of Zone)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Communities() As DataServiceQuery(Of Community)
            Get
                If Me._Communities Is Nothing Then
                    Me._Communities = MyBase.CreateQuery(Of Community)("Communities")
                End If
                Return Me._Communities
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Communities As DataServiceQuery(Of Community)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property ObjectiveColors() As DataServiceQuery(Of ObjectiveColor)
            Get
                If Me._ObjectiveColors Is Nothing Then
                    Me._ObjectiveColors = MyBase.CreateQuery(Of ObjectiveColor)("ObjectiveColors")
                End If
                Return Me._ObjectiveColors
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _ObjectiveColors As DataServiceQuery(Of ObjectiveColor)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property CommunityMeasurements() As DataServiceQuery(Of CommunityMeasurement)
            Get
                If Me._CommunityMeasurements Is Nothing Then
                    Me._CommunityMeasurements = MyBase.CreateQuery(Of CommunityMeasurement)("CommunityMeasurements")
                End If
                Return Me._CommunityMeasurements
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CommunityMeasurements As DataServiceQuery(Of CommunityMeasurement)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property CommunityAQHIs() As DataServiceQuery(Of CommunityAQHI)
            Get
                If Me._CommunityAQHIs Is Nothing Then
                    Me._CommunityAQHIs = MyBase.CreateQuery(Of CommunityAQHI)("CommunityAQHIs")
                End If
                Return Me._CommunityAQHIs
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CommunityAQHIs As DataServiceQuery(Of CommunityAQHI)

        ''' <summary>
        ''' The brackets escape the Date keyword, so the type argument names a type called Date
        ''' instead of the built-in date type; AddToDates below uses the same escaping.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Dates() As DataServiceQuery(Of [Date])
            Get
                If Me._Dates Is Nothing Then
                    Me._Dates = MyBase.CreateQuery(Of [Date])("Dates")
                End If
                Return Me._Dates
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Dates As DataServiceQuery(Of [Date])

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Times() As DataServiceQuery(Of Time)
            Get
                If Me._Times Is Nothing Then
                    Me._Times = MyBase.CreateQuery(Of Time)("Times")
                End If
                Return Me._Times
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Times As DataServiceQuery(Of Time)

        ''' <summary>
        ''' The property and the entity type share the name HistoryDays, which Visual Basic resolves
        ''' by context: a property name here and a type name inside Of.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property HistoryDays() As DataServiceQuery(Of HistoryDays)
            Get
                If Me._HistoryDays Is Nothing Then
                    Me._HistoryDays = MyBase.CreateQuery(Of HistoryDays)("HistoryDays")
                End If
                Return Me._HistoryDays
            End Get
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _HistoryDays As DataServiceQuery(Of HistoryDays)

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToParameters(ByVal parameter As Parameter)
            ' AddObject only records the entity as added in this context under the given set name;
            ' nothing reaches the server until changes are saved through the context.
            MyBase.AddObject("Parameters", parameter)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToStationMeasurements(ByVal stationMeasurement As StationMeasurement)
            MyBase.AddObject("StationMeasurements", stationMeasurement)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToStations(ByVal station As Station)
            MyBase.AddObject("Stations", station)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToAirsheds(ByVal airshed As Airshed)
            MyBase.AddObject("Airsheds", airshed)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToZones(ByVal zone As Zone)
            MyBase.AddObject("Zones", zone)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToCommunities(ByVal community As Community)
            MyBase.AddObject("Communities", community)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToObjectiveColors(ByVal objectiveColor As ObjectiveColor)
            MyBase.AddObject("ObjectiveColors", objectiveColor)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToCommunityMeasurements(ByVal communityMeasurement As CommunityMeasurement)
            MyBase.AddObject("CommunityMeasurements", communityMeasurement)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToCommunityAQHIs(ByVal communityAQHI As CommunityAQHI)
            MyBase.AddObject("CommunityAQHIs", communityAQHI)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToDates(ByVal [date] As [Date])
            MyBase.AddObject("Dates", [date])
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToTimes(ByVal time As Time)
            MyBase.AddObject("Times", time)
        End Sub

        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToHistoryDays(ByVal historyDays As HistoryDays)
            ' The set name passed to AddObject must match the one used by the HistoryDays query
            ' above so that reads and inserts target the same entity set.
            MyBase.AddObject("HistoryDays", historyDays)
        End Sub

    End Class

End Namespace
