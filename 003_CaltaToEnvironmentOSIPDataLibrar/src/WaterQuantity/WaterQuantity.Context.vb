' Provides a typed client context for an OData water-quantity service, with one cached root query
' per entity set and one method per set that queues new entities. The constructor installs two
' resolvers that translate between the service's type names, which begin with WaterQuantityModel,
' and client classes in this assembly's WaterQuantity namespace. Both resolvers rely on the shared
' ROOTNAMESPACE, computed when the type initializes. Queries and additions go through the base
' DataServiceContext, so they share its tracking state, and added entities reach the service only
' when the base context saves changes.
Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.Data.Services.Client
Imports System.Data.Services.Common
Imports System.Linq

Namespace WaterQuantity

    ''' <summary>
    ''' Subclass of DataServiceContext. Requests, tracking and saving all come from the base class;
    ''' this class only supplies entity set names and type-name mapping.
    ''' </summary>
    Public Class WaterQuantityEntities
        Inherits DataServiceContext
        
        ''' <summary>
        ''' Everything from the last "WaterQuantity" onward is cut, and the trailing dot is kept.
        ''' For example, "CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQuantity" becomes
        ''' "CaltaTo.Environment.OSIP.DataLibrary.Data.". If the namespace did not contain
        ''' "WaterQuantity", LastIndexOf would return -1, Remove would throw, and the type could not
        ''' initialize.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private Shared ROOTNAMESPACE As String = GetType(WaterQuantityEntities).Namespace.Remove(GetType(WaterQuantityEntities).Namespace.LastIndexOf("WaterQuantity"))
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            MyBase.New(serviceRoot)
            ' Both resolvers depend on ROOTNAMESPACE. Entity classes must sit in the namespace
            ' formed by ROOTNAMESPACE followed by WaterQuantity for either direction of the
            ' mapping to find them.
            MyBase.ResolveName = AddressOf ResolveNameFromType
            MyBase.ResolveType = AddressOf ResolveTypeFromName
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Function ResolveTypeFromName(ByVal typeName As String) As System.Type
            ' The prefix test ignores case, and Substring(18) drops exactly the 18 characters of
            ' WaterQuantityModel but keeps the dot. So WaterQuantityModel.Station becomes
            ' .Station, and the lookup name becomes ROOTNAMESPACE plus WaterQuantity.Station.
            ' Passing false to GetType makes it return Nothing instead of throwing when no such
            ' class exists.
            If (typeName.StartsWith("WaterQuantityModel", StringComparison.OrdinalIgnoreCase)) Then
                Return Me.GetType().Assembly.GetType(String.Concat(ROOTNAMESPACE + "WaterQuantity", typeName.Substring(18)), false)
            Else
                ' Names with any other prefix are not mapped by this context.
                Return Nothing
            End If
        End Function
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Function ResolveNameFromType(ByVal clientType As System.Type) As String
            ' The inverse of ResolveTypeFromName. Only types whose namespace equals ROOTNAMESPACE
            ' plus WaterQuantity, ignoring case, get a service name, built from the fixed prefix
            ' and the short class name, so Station maps to WaterQuantityModel.Station.
            If (clientType.Namespace.Equals(ROOTNAMESPACE + "WaterQuantity", StringComparison.OrdinalIgnoreCase)) Then
                Return "WaterQuantityModel." + clientType.Name
            Else
                Return Nothing
            End If
        End Function
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As DataServiceQuery(Of Measurement)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Measurements() As DataServiceQuery(Of Measurement)
            Get
                ' Created on first access and cached for this context instance, so repeated reads
                ' return the same root query. LINQ operators applied to it produce new queries and
                ' leave the cached one unfiltered.
                If (Me._Measurements Is Nothing) Then
                    ' The string is the entity set name. It must match the set the service exposes
                    ' and the name used in AddToMeasurements.
                    Me._Measurements = MyBase.CreateQuery(Of Measurement)("Measurements")
                End If
                Return Me._Measurements
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameters As DataServiceQuery(Of Parameter)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Parameters() As DataServiceQuery(Of Parameter)
            Get
                If (Me._Parameters Is Nothing) Then
                    Me._Parameters = MyBase.CreateQuery(Of Parameter)("Parameters")
                End If
                Return Me._Parameters
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _SamplingIntervals As DataServiceQuery(Of SamplingInterval)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property SamplingIntervals() As DataServiceQuery(Of SamplingInterval)
            Get
                If (Me._SamplingIntervals Is Nothing) Then
                    Me._SamplingIntervals = MyBase.CreateQuery(Of SamplingInterval)("SamplingIntervals")
                End If
                Return Me._SamplingIntervals
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Sensors As DataServiceQuery(Of Sensor)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Sensors() As DataServiceQuery(Of Sensor)
            Get
                If (Me._Sensors Is Nothing) Then
                    Me._Sensors = MyBase.CreateQuery(Of Sensor)("Sensors")
                End If
                Return Me._Sensors
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Stations As DataServiceQuery(Of Station)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Stations() As DataServiceQuery(Of Station)
            Get
                If (Me._Stations Is Nothing) Then
                    Me._Stations = MyBase.CreateQuery(Of Station)("Stations")
                End If
                Return Me._Stations
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _NRTDailyAverages As DataServiceQuery(Of NRTDailyAverage)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property NRTDailyAverages() As DataServiceQuery(Of NRTDailyAverage)
            Get
                If (Me._NRTDailyAverages Is Nothing) Then
                    ' Uses the same lazy caching as the other five sets. Each set has its own
                    ' field, so reading one property never creates the others' queries.
                    Me._NRTDailyAverages = MyBase.CreateQuery(Of NRTDailyAverage)("NRTDailyAverages")
                End If
                Return Me._NRTDailyAverages
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToMeasurements(ByVal measurement As Measurement)
            ' AddObject only marks the entity as added in the base context's tracking state;
            ' nothing reaches the service until the base context saves changes. The set name must
            ' match the one used by the Measurements query, and the context rejects an entity it
            ' already tracks.
            MyBase.AddObject("Measurements", measurement)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToParameters(ByVal parameter As Parameter)
            MyBase.AddObject("Parameters", parameter)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToSamplingIntervals(ByVal samplingInterval As SamplingInterval)
            MyBase.AddObject("SamplingIntervals", samplingInterval)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToSensors(ByVal sensor As Sensor)
            MyBase.AddObject("Sensors", sensor)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToStations(ByVal station As Station)
            MyBase.AddObject("Stations", station)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToNRTDailyAverages(ByVal nRTDailyAverage As NRTDailyAverage)
            ' The last of the add methods. Like the others it passes a fixed set name, so a new
            ' entity set needs both a cached query property and an add method using the same
            ' string.
            MyBase.AddObject("NRTDailyAverages", nRTDailyAverage)
        End Sub
    End Class

End Namespace
