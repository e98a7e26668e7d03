' Gives client code a typed view of an air-quality archive data service: one context class plus
' plain entity classes whose properties match the service's entity types. The context subclasses
' DataServiceContext. It hands out one lazily created query per entity set and queues new entities
' for insertion through AddObject with the matching set name. Two resolver delegates, installed in
' its constructor, translate between these client classes and server type names that start with
' "AQArchiveModel.", so response entries become the classes below and outgoing entities carry the
' server name. Each entity class holds both name strings and reference properties for its related
' entities, and no code here keeps the two in step. Option Strict Off lets this file make
' narrowing conversions implicitly, so an assignment such as Integer to Short compiles and is
' checked only at run time.
Option Strict Off
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.Linq
Imports System.Xml.Serialization

Namespace AirQualityArchive
    
    ''' <summary>
    ''' Every query and insert in this file goes through this context. Each instance keeps its own
    ''' cached queries and its own change tracking, so an entity added through one instance is not
    ''' seen by another instance.
    ''' </summary>
    Public Class AQArchiveEntities
        Inherits Global.System.Data.Services.Client.DataServiceContext
        
        ''' <summary>
        ''' Holds the query for the "Measurements" set. It stays Nothing until the Measurements
        ''' property is first read, and after that the same query object is returned for the life of
        ''' this context. The eight fields after it follow the same pattern for their own sets.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As Global.System.Data.Services.Client.DataServiceQuery(Of Measurement)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethods As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionMethod)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionTypes As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionType)
        
        ''' <summary>
        ''' Cached query for daily averages. It is kept apart from the Measurements query, so
        ''' reading one property never creates the other.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DailyAverageMeasurements As Global.System.Data.Services.Client.DataServiceQuery(Of DailyAverageMeasurement)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthlyAverageMeasurements As Global.System.Data.Services.Client.DataServiceQuery(Of MonthlyAverageMeasurement)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Stations As Global.System.Data.Services.Client.DataServiceQuery(Of Station)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionPeriods As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionPeriod)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Exceedances As Global.System.Data.Services.Client.DataServiceQuery(Of Exceedance)
        
        ''' <summary>
        ''' Last of the cached queries. A context that never reads Parameters never creates this
        ''' query.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameters As Global.System.Data.Services.Client.DataServiceQuery(Of Parameter)
        
        ''' <summary>
        ''' Everything from the last "AirQualityArchive" onward is cut off, so the trailing dot
        ''' stays. For example, with no project root namespace, "ixdelia.osip.data.AirQualityArchive"
        ''' becomes "ixdelia.osip.data.", and both resolvers below append "AirQualityArchive" again.
        ''' If the namespace is renamed so it no longer contains "AirQualityArchive", LastIndexOf
        ''' returns -1 and Remove throws. The type initializer then fails on first use of this
        ''' class.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private Shared ROOTNAMESPACE As String = GetType(AQArchiveEntities).Namespace.Remove(GetType(AQArchiveEntities).Namespace.LastIndexOf("AirQualityArchive"))
        
        ''' <summary>
        ''' The service root passed here is the base that every set name given to CreateQuery and
        ''' AddObject is resolved against.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            ' The base constructor has to run first: it stores the root Uri, and the resolver
            ' properties assigned next belong to the base class.
            MyBase.New(serviceRoot)
            ' Installs the mapping from a client class to a server type name, used when entities
            ' are written to the service. Because it is set in the constructor, it is in place
            ' before any query or save on this instance.
            Me.ResolveName = AddressOf Me.ResolveNameFromType
            ' Installs the reverse mapping, used when a response names a type. An entry typed
            ' "AQArchiveModel.Station" is built as the Station class in this namespace, and names
            ' this method does not recognise yield Nothing.
            Me.ResolveType = AddressOf Me.ResolveTypeFromName
        End Sub
        
        ''' <summary>
        ''' Turns a server type name into a client class. Only names with the "AQArchiveModel"
        ''' prefix are looked up; every other name falls through to the final Return Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
            ' The test checks only the prefix. "AQArchiveModelX.Station" also passes:
            ' Substring(14) leaves "X.Station", and the lookup then asks for a class ending in
            ' "AirQualityArchiveX.Station", which exists only if such a namespace is present in
            ' the assembly.
            If (typeName.StartsWith("AQArchiveModel", Global.System.StringComparison.OrdinalIgnoreCase) = true) Then
                ' "AQArchiveModel" is 14 characters long, so Substring(14) keeps the dot before
                ' the type name. For example, "AQArchiveModel.Station" becomes ".Station", and the
                ' assembly is searched for "ixdelia.osip.data.AirQualityArchive.Station". The
                ' prefix test ignores case, but this GetType call matches case exactly. Because
                ' throwOnError is false, a name with no matching class in this assembly returns
                ' Nothing rather than throwing.
                Return Me.GetType().Assembly.GetType(String.Concat(ROOTNAMESPACE & "AirQualityArchive", typeName.Substring(14)), false)
            End If
            ' Reached for any name without the prefix, for example "OtherModel.Station".
            Return Nothing
        End Function
        
        ''' <summary>
        ''' The inverse of ResolveTypeFromName. The Station class gives "AQArchiveModel.Station",
        ''' and ResolveTypeFromName maps that string back to the Station class, so the two must
        ''' change together.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
            ' The namespace has to equal ROOTNAMESPACE & "AirQualityArchive" as a whole, ignoring
            ' case. A class in a nested namespace ending in "AirQualityArchive.Extra" fails this
            ' test and gets Nothing.
            If (clientType.Namespace.Equals(ROOTNAMESPACE & "AirQualityArchive", Global.System.StringComparison.OrdinalIgnoreCase) = true) Then
                ' Only the simple class name, Type.Name, is appended, so the server type name
                ' follows the client class name exactly.
                Return "AQArchiveModel." & clientType.Name
            End If
            ' Any class outside this namespace gets Nothing.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Returns a query over the "Measurements" set. Nothing is sent to the service until the
        ''' query is enumerated or executed. LINQ operators such as Where build new queries from it
        ''' and leave the cached object unchanged.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Measurements() As Global.System.Data.Services.Client.DataServiceQuery(Of Measurement)
            Get
                ' First read only: later reads skip CreateQuery and return the stored object.
                If (Me._Measurements Is Nothing) Then
                    ' The set name literal has to match the service's entity set and the literal
                    ' used in AddToMeasurements; renaming one without the other sends reads and
                    ' inserts to different sets.
                    Me._Measurements = MyBase.CreateQuery(Of Measurement)("Measurements")
                End If
                Return Me._Measurements
            End Get
        End Property
        
        ''' <summary>
        ''' Same lazy pattern, for the "CollectionMethods" set keyed by string Id.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property CollectionMethods() As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionMethod)
            Get
                If (Me._CollectionMethods Is Nothing) Then
                    ' Paired with the literal in AddToCollectionMethods.
                    Me._CollectionMethods = MyBase.CreateQuery(Of CollectionMethod)("CollectionMethods")
                End If
                Return Me._CollectionMethods
            End Get
        End Property
        
        ''' <summary>
        ''' Lazy query over "CollectionTypes"; the same object is returned once it has been created.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property CollectionTypes() As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionType)
            Get
                If (Me._CollectionTypes Is Nothing) Then
                    ' Paired with the literal in AddToCollectionTypes.
                    Me._CollectionTypes = MyBase.CreateQuery(Of CollectionType)("CollectionTypes")
                End If
                Return Me._CollectionTypes
            End Get
        End Property
        
        ''' <summary>
        ''' Lazy query over the daily average set.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property DailyAverageMeasurements() As Global.System.Data.Services.Client.DataServiceQuery(Of DailyAverageMeasurement)
            Get
                If (Me._DailyAverageMeasurements Is Nothing) Then
                    ' Paired with the literal in AddToDailyAverageMeasurements.
                    Me._DailyAverageMeasurements = MyBase.CreateQuery(Of DailyAverageMeasurement)("DailyAverageMeasurements")
                End If
                Return Me._DailyAverageMeasurements
            End Get
        End Property
        
        ''' <summary>
        ''' Lazy query over the monthly average set.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property MonthlyAverageMeasurements() As Global.System.Data.Services.Client.DataServiceQuery(Of MonthlyAverageMeasurement)
            Get
                If (Me._MonthlyAverageMeasurements Is Nothing) Then
                    ' Paired with the literal in AddToMonthlyAverageMeasurements.
                    Me._MonthlyAverageMeasurements = MyBase.CreateQuery(Of MonthlyAverageMeasurement)("MonthlyAverageMeasurements")
                End If
                Return Me._MonthlyAverageMeasurements
            End Get
        End Property
        
        ''' <summary>
        ''' Lazy query over "Stations"; created on first read, then reused.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Stations() As Global.System.Data.Services.Client.DataServiceQuery(Of Station)
            Get
                If (Me._Stations Is Nothing) Then
                    ' Paired with the literal in AddToStations.
                    Me._Stations = MyBase.CreateQuery(Of Station)("Stations")
                End If
                Return Me._Stations
            End Get
        End Property
        
        ''' <summary>
        ''' Lazy query over "CollectionPeriods".
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property CollectionPeriods() As Global.System.Data.Services.Client.DataServiceQuery(Of CollectionPeriod)
            Get
                If (Me._CollectionPeriods Is Nothing) Then
                    ' Paired with the literal in AddToCollectionPeriods.
                    Me._CollectionPeriods = MyBase.CreateQuery(Of CollectionPeriod)("CollectionPeriods")
                End If
                Return Me._CollectionPeriods
            End Get
        End Property
        
        ''' <summary>
        ''' Lazy query over "Exceedances".
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Exceedances() As Global.System.Data.Services.Client.DataServiceQuery(Of Exceedance)
            Get
                If (Me._Exceedances Is Nothing) Then
                    ' Paired with the literal in AddToExceedances.
                    Me._Exceedances = MyBase.CreateQuery(Of Exceedance)("Exceedances")
                End If
                Return Me._Exceedances
            End Get
        End Property
        
        ''' <summary>
        ''' Lazy query over "Parameters"; the last of the nine cached queries.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Parameters() As Global.System.Data.Services.Client.DataServiceQuery(Of Parameter)
            Get
                If (Me._Parameters Is Nothing) Then
                    ' Paired with the literal in AddToParameters.
                    Me._Parameters = MyBase.CreateQuery(Of Parameter)("Parameters")
                End If
                Return Me._Parameters
            End Get
        End Property
        
        ''' <summary>
        ''' Queues the entity for insertion into the "Measurements" set. The context tracks it as
        ''' added, and nothing reaches the service until SaveChanges runs on this same context
        ''' instance.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToMeasurements(ByVal measurement As Measurement)
            ' Only the Measurement object itself is queued. Its Station, Parameter and other
            ' references are not added by this call.
            MyBase.AddObject("Measurements", measurement)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToCollectionMethods(ByVal collectionMethod As CollectionMethod)
            ' Queues a CollectionMethod. Objects already in its child collections are not queued
            ' with it.
            MyBase.AddObject("CollectionMethods", collectionMethod)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToCollectionTypes(ByVal collectionType As CollectionType)
            ' Queues a CollectionType for insertion on the next SaveChanges.
            MyBase.AddObject("CollectionTypes", collectionType)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToDailyAverageMeasurements(ByVal dailyAverageMeasurement As DailyAverageMeasurement)
            ' Queues a daily average under the set name its query uses.
            MyBase.AddObject("DailyAverageMeasurements", dailyAverageMeasurement)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToMonthlyAverageMeasurements(ByVal monthlyAverageMeasurement As MonthlyAverageMeasurement)
            ' Queues a monthly average under the set name its query uses.
            MyBase.AddObject("MonthlyAverageMeasurements", monthlyAverageMeasurement)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToStations(ByVal station As Station)
            ' Queues a Station for insertion on the next SaveChanges.
            MyBase.AddObject("Stations", station)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToCollectionPeriods(ByVal collectionPeriod As CollectionPeriod)
            ' Queues a CollectionPeriod for insertion on the next SaveChanges.
            MyBase.AddObject("CollectionPeriods", collectionPeriod)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToExceedances(ByVal exceedance As Exceedance)
            ' Queues an Exceedance for insertion on the next SaveChanges.
            MyBase.AddObject("Exceedances", exceedance)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToParameters(ByVal parameter As Parameter)
            ' Queues a Parameter for insertion on the next SaveChanges.
            MyBase.AddObject("Parameters", parameter)
        End Sub
    End Class
    
    ''' <summary>
    ''' A single reading. The context identifies it by Key, not Id. The five name strings and five
    ''' reference properties are separate fields, so setting Station leaves StationName unchanged,
    ''' and the reverse.
    ''' </summary>
    <DataServiceKeyAttribute("Key")>  _
    Public Class Measurement
        
        ''' <summary>
        ''' The identity value: the entity's address in the service is formed from it, so two
        ''' instances with the same Key stand for the same service entity.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        ''' <summary>
        ''' Independent of Key and not used for identity; it is 0 until assigned.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        ''' <summary>
        ''' Decimal keeps the reading as a base-10 value, so a value such as 12.5 is held exactly.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Value As Decimal
        
        ''' <summary>
        ''' Nothing means no start time is recorded; CreateMeasurement never sets it.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StartDateTime As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' No rule ties this to _StartDateTime, so an end earlier than the start is accepted.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EndDateTime As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' The related station's name as a plain string. Nothing checks it against _Station.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ParameterName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethodName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionTypeName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionPeriodName As String
        
        ''' <summary>
        ''' Reference properties start as Nothing and stay that way until a caller assigns them; the
        ''' factory leaves all five of them unset.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionType As CollectionType
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethod As CollectionMethod
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Station As Station
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionPeriod As CollectionPeriod
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameter As Parameter
        '''<summary>
        '''Create a new Measurement object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        '''<param name="ID">Initial value of ID.</param>
        '''<param name="value">Initial value of Value.</param>
        '''<param name="stationName">Initial value of StationName.</param>
        '''<param name="parameterName">Initial value of ParameterName.</param>
        '''<param name="collectionMethodName">Initial value of CollectionMethodName.</param>
        '''<param name="collectionTypeName">Initial value of CollectionTypeName.</param>
        '''<param name="collectionPeriodName">Initial value of CollectionPeriodName.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateMeasurement(ByVal key As Integer, ByVal ID As Integer, ByVal value As Decimal, ByVal stationName As String, ByVal parameterName As String, ByVal collectionMethodName As String, ByVal collectionTypeName As String, ByVal collectionPeriodName As String) As Measurement
            ' Sets every non-nullable field and the five name strings, and leaves the two dates
            ' and five references Nothing. For example, CreateMeasurement(1, 7, 12.5D, ...) gives
            ' Key 1, Id 7, Value 12.5 and StartDateTime.HasValue False.
            Dim measurement As Measurement = New Measurement
            measurement.Key = key
            ' The ID parameter goes to Id, not to Key; the key comes only from the first argument.
            measurement.Id = ID
            measurement.Value = value
            measurement.StationName = stationName
            measurement.ParameterName = parameterName
            measurement.CollectionMethodName = collectionMethodName
            measurement.CollectionTypeName = collectionTypeName
            measurement.CollectionPeriodName = collectionPeriodName
            Return measurement
        End Function
        
        ''' <summary>
        ''' Changing Key on an existing object changes which service entity it stands for.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                Me._Key = value
            End Set
        End Property
        
        ''' <summary>
        ''' An ordinary property with no validation; any Integer is accepted, including negative
        ''' values.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set
                Me._Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' Check HasValue before reading .Value, because .Value on a Nothing nullable throws
        ''' InvalidOperationException.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StartDateTime() As Global.System.Nullable(Of Date)
            Get
                Return Me._StartDateTime
            End Get
            Set
                Me._StartDateTime = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same nullable handling as StartDateTime.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EndDateTime() As Global.System.Nullable(Of Date)
            Get
                Return Me._EndDateTime
            End Get
            Set
                Me._EndDateTime = value
            End Set
        End Property
        
        ''' <summary>
        ''' No validation: Nothing and the empty string are both stored as given.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set
                Me._StationName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set
                Me._ParameterName = value
            End Set
        End Property
        
        ''' <summary>
        ''' Holds the method name string only. Setting it does not look up or assign
        ''' CollectionMethod.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethodName() As String
            Get
                Return Me._CollectionMethodName
            End Get
            Set
                Me._CollectionMethodName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionTypeName() As String
            Get
                Return Me._CollectionTypeName
            End Get
            Set
                Me._CollectionTypeName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionPeriodName() As String
            Get
                Return Me._CollectionPeriodName
            End Get
            Set
                Me._CollectionPeriodName = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning a CollectionType here does not add this measurement to that type's
        ''' Measurements collection, and does not change CollectionTypeName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionType() As CollectionType
            Get
                Return Me._CollectionType
            End Get
            Set
                Me._CollectionType = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of CollectionMethodName and of CollectionMethod.Measurements; each side has
        ''' to be set separately.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethod() As CollectionMethod
            Get
                Return Me._CollectionMethod
            End Get
            Set
                Me._CollectionMethod = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of StationName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Station() As Station
            Get
                Return Me._Station
            End Get
            Set
                Me._Station = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of CollectionPeriodName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionPeriod() As CollectionPeriod
            Get
                Return Me._CollectionPeriod
            End Get
            Set
                Me._CollectionPeriod = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of ParameterName; no other code in this file assigns it.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set
                Me._Parameter = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A lookup entity keyed by its string Id. It carries four child collections, one for each kind
    ''' of record that refers to a collection method.
    ''' </summary>
    <DataServiceKeyAttribute("Id")>  _
    Public Class CollectionMethod
        
        ''' <summary>
        ''' String key, so the service address uses this text value.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ShortName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Comments As String
        
        ''' <summary>
        ''' Child collection. It is filled only by the caller or by loading, never from
        ''' Measurement-side references.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DailyAverageMeasurements As Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthlyAverageMeasurements As Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As Global.System.Collections.ObjectModel.Collection(Of Measurement)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Exceedances As Global.System.Collections.ObjectModel.Collection(Of Exceedance)
        
        ''' <summary>
        ''' Creates all four collections up front, so a new instance never returns Nothing from
        ''' them. The setters below keep that true by ignoring Nothing.
        ''' </summary>
        Public Sub New()
            Me._DailyAverageMeasurements = New Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement)()
            Me._MonthlyAverageMeasurements = New Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement)()
            Me._Measurements = New Global.System.Collections.ObjectModel.Collection(Of Measurement)()
            Me._Exceedances = New Global.System.Collections.ObjectModel.Collection(Of Exceedance)()
        End Sub
        '''<summary>
        '''Create a new CollectionMethod object.
        '''</summary>
        '''<param name="ID">Initial value of ID.</param>
        '''<param name="name">Initial value of Name.</param>
        '''<param name="shortName">Initial value of ShortName.</param>
        '''<param name="comments">Initial value of Comments.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateCollectionMethod(ByVal ID As String, ByVal name As String, ByVal shortName As String, ByVal comments As String) As CollectionMethod
            ' Sets the four strings. The collections created by New stay empty.
            Dim collectionMethod As CollectionMethod = New CollectionMethod
            collectionMethod.Id = ID
            collectionMethod.Name = name
            collectionMethod.ShortName = shortName
            collectionMethod.Comments = comments
            Return collectionMethod
        End Function
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                Me._Name = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set
                Me._ShortName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Comments() As String
            Get
                Return Me._Comments
            End Get
            Set
                Me._Comments = value
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning Nothing is silently ignored and the old collection stays. To empty it, call
        ''' Clear instead.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DailyAverageMeasurements() As Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement)
            Get
                Return Me._DailyAverageMeasurements
            End Get
            Set
                ' A non-Nothing value replaces the reference, so a caller still holding the old
                ' collection no longer sees changes made through this property.
                If (Not (value) Is Nothing) Then
                    Me._DailyAverageMeasurements = value
                End If
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MonthlyAverageMeasurements() As Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement)
            Get
                Return Me._MonthlyAverageMeasurements
            End Get
            Set
                ' Same rule: Nothing is ignored, and any other value replaces the collection.
                If (Not (value) Is Nothing) Then
                    Me._MonthlyAverageMeasurements = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Adding a Measurement here sets neither its CollectionMethod nor its
        ''' CollectionMethodName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As Global.System.Collections.ObjectModel.Collection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set
                ' Nothing is ignored, so this getter keeps returning a collection.
                If (Not (value) Is Nothing) Then
                    Me._Measurements = value
                End If
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Exceedances() As Global.System.Collections.ObjectModel.Collection(Of Exceedance)
            Get
                Return Me._Exceedances
            End Get
            Set
                ' Nothing is ignored; any other collection replaces the current one.
                If (Not (value) Is Nothing) Then
                    Me._Exceedances = value
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A lookup entity keyed by string Id. It has only Measurements and Exceedances collections, no
    ''' average collections as CollectionMethod has.
    ''' </summary>
    <DataServiceKeyAttribute("Id")>  _
    Public Class CollectionType
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ShortName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As Global.System.Collections.ObjectModel.Collection(Of Measurement)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Exceedances As Global.System.Collections.ObjectModel.Collection(Of Exceedance)
        
        ''' <summary>
        ''' Both collections exist from construction, so callers can Add to them at once.
        ''' </summary>
        Public Sub New()
            Me._Measurements = New Global.System.Collections.ObjectModel.Collection(Of Measurement)()
            Me._Exceedances = New Global.System.Collections.ObjectModel.Collection(Of Exceedance)()
        End Sub
        '''<summary>
        '''Create a new CollectionType object.
        '''</summary>
        '''<param name="ID">Initial value of ID.</param>
        '''<param name="name">Initial value of Name.</param>
        '''<param name="shortName">Initial value of ShortName.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateCollectionType(ByVal ID As String, ByVal name As String, ByVal shortName As String) As CollectionType
            ' Sets the three strings; both collections stay empty.
            Dim collectionType As CollectionType = New CollectionType
            collectionType.Id = ID
            collectionType.Name = name
            collectionType.ShortName = shortName
            Return collectionType
        End Function
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                Me._Name = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set
                Me._ShortName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As Global.System.Collections.ObjectModel.Collection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set
                ' Nothing is ignored, so Measurements is never Nothing after construction.
                If (Not (value) Is Nothing) Then
                    Me._Measurements = value
                End If
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Exceedances() As Global.System.Collections.ObjectModel.Collection(Of Exceedance)
            Get
                Return Me._Exceedances
            End Get
            Set
                ' Same Nothing guard as Measurements.
                If (Not (value) Is Nothing) Then
                    Me._Exceedances = value
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A per-day aggregate keyed by Key. It refers to method, station and parameter only, and has
    ''' no collection type or period as Measurement does.
    ''' </summary>
    <DataServiceKeyAttribute("Key")>  _
    Public Class DailyAverageMeasurement
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Value As Decimal
        
        ''' <summary>
        ''' Short holds -32768 to 32767. With Option Strict Off, assigning an Integer of 40000
        ''' compiles but throws OverflowException at run time.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Count As Short
        
        ''' <summary>
        ''' Not nullable, so an instance whose date was never set holds the default Date value
        ''' rather than Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Date As Date
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ParameterName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethodName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethod As CollectionMethod
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Station As Station
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameter As Parameter
        '''<summary>
        '''Create a new DailyAverageMeasurement object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        '''<param name="value">Initial value of Value.</param>
        '''<param name="count">Initial value of Count.</param>
        '''<param name="date">Initial value of Date.</param>
        '''<param name="stationName">Initial value of StationName.</param>
        '''<param name="parameterName">Initial value of ParameterName.</param>
        '''<param name="collectionMethodName">Initial value of CollectionMethodName.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateDailyAverageMeasurement(ByVal key As Integer, ByVal value As Decimal, ByVal count As Short, ByVal [date] As Date, ByVal stationName As String, ByVal parameterName As String, ByVal collectionMethodName As String) As DailyAverageMeasurement
            ' Sets every field except the three references, which stay Nothing.
            Dim dailyAverageMeasurement As DailyAverageMeasurement = New DailyAverageMeasurement
            dailyAverageMeasurement.Key = key
            dailyAverageMeasurement.Value = value
            dailyAverageMeasurement.Count = count
            ' Brackets are needed because Date is a Visual Basic keyword; the property declaration
            ' below uses them too.
            dailyAverageMeasurement.Date = [date]
            dailyAverageMeasurement.StationName = stationName
            dailyAverageMeasurement.ParameterName = parameterName
            dailyAverageMeasurement.CollectionMethodName = collectionMethodName
            Return dailyAverageMeasurement
        End Function
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                Me._Key = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set
                Me._Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' Short-typed; see the range on _Count.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Count() As Short
            Get
                Return Me._Count
            End Get
            Set
                Me._Count = value
            End Set
        End Property
        
        ''' <summary>
        ''' The bracketed name lets the property be called Date. Callers write x.Date without
        ''' brackets.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property [Date]() As Date
            Get
                Return Me._Date
            End Get
            Set
                Me._Date = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set
                Me._StationName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set
                Me._ParameterName = value
            End Set
        End Property
        
        ''' <summary>
        ''' Plain string; not kept in step with the CollectionMethod reference.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethodName() As String
            Get
                Return Me._CollectionMethodName
            End Get
            Set
                Me._CollectionMethodName = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of CollectionMethodName and of CollectionMethod.DailyAverageMeasurements.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethod() As CollectionMethod
            Get
                Return Me._CollectionMethod
            End Get
            Set
                Me._CollectionMethod = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Station() As Station
            Get
                Return Me._Station
            End Get
            Set
                Me._Station = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set
                Me._Parameter = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A per-month aggregate keyed by Key. Its period is split across a nullable MonthNumber, a
    ''' Month string and a nullable Year, and nothing ties the three together.
    ''' </summary>
    <DataServiceKeyAttribute("Key")>  _
    Public Class MonthlyAverageMeasurement
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Value As Decimal
        
        ''' <summary>
        ''' Same Short range as the daily Count.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Count As Short
        
        ''' <summary>
        ''' No range check, so 0 or 13 is stored as given; Nothing means no month number.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthNumber As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Separate from _MonthNumber; a MonthNumber of 3 with any Month text is accepted.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Month As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ParameterName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethodName As String
        
        ''' <summary>
        ''' Nothing means no year is recorded.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Year As Global.System.Nullable(Of Integer)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethod As CollectionMethod
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Station As Station
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameter As Parameter
        '''<summary>
        '''Create a new MonthlyAverageMeasurement object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        '''<param name="value">Initial value of Value.</param>
        '''<param name="count">Initial value of Count.</param>
        '''<param name="stationName">Initial value of StationName.</param>
        '''<param name="parameterName">Initial value of ParameterName.</param>
        '''<param name="collectionMethodName">Initial value of CollectionMethodName.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateMonthlyAverageMeasurement(ByVal key As Integer, ByVal value As Decimal, ByVal count As Short, ByVal stationName As String, ByVal parameterName As String, ByVal collectionMethodName As String) As MonthlyAverageMeasurement
            ' Leaves MonthNumber, Month and Year unset, so a new instance has no period until the
            ' caller assigns one, along with Nothing references.
            Dim monthlyAverageMeasurement As MonthlyAverageMeasurement = New MonthlyAverageMeasurement
            monthlyAverageMeasurement.Key = key
            monthlyAverageMeasurement.Value = value
            monthlyAverageMeasurement.Count = count
            monthlyAverageMeasurement.StationName = stationName
            monthlyAverageMeasurement.ParameterName = parameterName
            monthlyAverageMeasurement.CollectionMethodName = collectionMethodName
            Return monthlyAverageMeasurement
        End Function
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                Me._Key = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set
                Me._Value = value
            End Set
        End Property
        
        ''' <summary>
        ''' Short-typed; values outside -32768 to 32767 fail at run time.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Count() As Short
            Get
                Return Me._Count
            End Get
            Set
                Me._Count = value
            End Set
        End Property
        
        ''' <summary>
        ''' Check HasValue before reading .Value; the factory leaves this Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MonthNumber() As Global.System.Nullable(Of Integer)
            Get
                Return Me._MonthNumber
            End Get
            Set
                Me._MonthNumber = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text with no validation and no link to MonthNumber.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Month() As String
            Get
                Return Me._Month
            End Get
            Set
                Me._Month = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set
                Me._StationName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set
                Me._ParameterName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethodName() As String
            Get
                Return Me._CollectionMethodName
            End Get
            Set
                Me._CollectionMethodName = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable like MonthNumber; read .Value only after checking HasValue.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Year() As Global.System.Nullable(Of Integer)
            Get
                Return Me._Year
            End Get
            Set
                Me._Year = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of CollectionMethodName and of CollectionMethod.MonthlyAverageMeasurements.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethod() As CollectionMethod
            Get
                Return Me._CollectionMethod
            End Get
            Set
                Me._CollectionMethod = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of StationName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Station() As Station
            Get
                Return Me._Station
            End Get
            Set
                Me._Station = value
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of ParameterName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set
                Me._Parameter = value
            End Set
        End Property
    End Class
    
End Namespace
