' Defines client-side OData types for sample inventories, stations and station types, plus one
' query class per entity that addresses a single instance on the service. The entity classes keep
' values in private fields. Each property setter stores the new value and then raises
' PropertyChanged with the property's name, so bound or tracking code learns of every assignment.
' The query classes derive from DataServiceQuerySingle, and their navigation properties build a
' further single-entity query by extending their own path, giving the chain SampleInventorySingle
' to StationSingle to StationTypeSingle. Option Strict Off permits late binding and implicit
' narrowing conversions throughout.
Option Strict Off
Option Explicit On

Namespace WaterQualityService
'''<summary>
'''There are no comments for SampleInventorySingle in the schema.
'''</summary>
<Microsoft.OData.Client.OriginalNameAttribute("SampleInventorySingle")>  _
Public Class SampleInventorySingle
    Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of ixdelia.osip.data.WaterQualityService.SampleInventory)
    
    ''' <summary>
    ''' Caches the Station navigation query. It starts as Nothing and is filled on the first read of
    ''' Station, so every later read returns the same StationSingle instance instead of a new one.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Station As StationSingle
    
    ''' <summary>
    ''' Builds a query for one SampleInventory located at path within context, leaving composability
    ''' to the base class.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String)
        MyBase.New(context, path)
    End Sub
    
    ''' <summary>
    ''' Sets composability explicitly. Passing False makes every read of the Station property throw
    ''' instead of extending the path.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
        MyBase.New(context, path, isComposable)
    End Sub
    
    ''' <summary>
    ''' Wraps an existing single-SampleInventory query in this class so that the Station navigation
    ''' becomes available on it.
    ''' </summary>
    Public Sub New(ByVal query As Microsoft.OData.Client.DataServiceQuerySingle(Of ixdelia.osip.data.WaterQualityService.SampleInventory))
        MyBase.New(query)
    End Sub
    
    '''<summary>
    '''There are no comments for Property Station in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
    Public ReadOnly Property Station() As StationSingle
        Get
            ' A query that is not composable cannot take further path segments, so navigation is
            ' refused before anything is cached. The exception repeats on every read for as long
            ' as IsComposable is False.
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            ' Only the first read builds the StationSingle. Later reads return the instance cached
            ' in _Station.
            If (Me._Station Is Nothing) Then
                ' The new query shares this query's context and uses this query's path with a
                ' Station segment appended. Executing it therefore fetches the station linked to
                ' this particular sample inventory, not the whole Stations set.
                Me._Station = New StationSingle(Me.Context, Me.GetPath("Station"))
            End If
            Return Me._Station
        End Get
    End Property
End Class

'''<summary>
'''There are no comments for SampleInventory in the schema.
'''</summary>
<Microsoft.OData.Client.KeyAttribute(New String() {"StationNo", "SampleMatrixCode"}),  _
 Microsoft.OData.Client.EntitySetAttribute("SampleInventories"),  _
 Microsoft.OData.Client.OriginalNameAttribute("SampleInventory")>  _
Public Class SampleInventory
    Inherits Microsoft.OData.Client.BaseEntityType
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Backing fields for the properties below. Per KeyAttribute, the key is the pair StationNo
    ''' plus SampleMatrixCode, so neither part alone identifies an inventory. Reference-type and
    ''' Nullable fields start as Nothing until a value is assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _SampleMatrix As String
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _SampleClassIndicator As String
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _AgencyCode As String
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _SampleCount As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' EarliestSample and MostRecentSample are DateTimeOffset values, so each keeps its UTC offset
    ''' together with the time.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _EarliestSample As System.Nullable(Of System.DateTimeOffset)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _MostRecentSample As System.Nullable(Of System.DateTimeOffset)
    
    ''' <summary>
    ''' The counts from _PriorSeventies through _NoPesticides are Nullable(Of Integer), so Nothing
    ''' stays distinct from zero.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _PriorSeventies As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Seventies As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Eighties As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Nineties As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _TwoThousands As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _NoMetals As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Metals As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Pesticides As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _NoPesticides As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' First key part. The shown setters keep _StationNo and _Station independent, so assigning one
    ''' never changes the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationNo As String
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _SampleMatrixCode As String
    
    ''' <summary>
    ''' Holds a Station object only after one is assigned. It stays Nothing even when StationNo has
    ''' a value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Station As Station
    
    '''<summary>
    '''Create a new SampleInventory object.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Shared Function CreateSampleInventory(ByVal sampleMatrixCode As String) As SampleInventory
        ' Fills only the SampleMatrixCode key part, through its setter. A fresh object has no
        ' subscribed handler, so that setter raises no event here, and StationNo and all other
        ' properties stay Nothing.
        Dim sampleInventory As SampleInventory = New SampleInventory
        sampleInventory.SampleMatrixCode = sampleMatrixCode
        Return sampleInventory
    End Function
    
    '''<summary>
    '''There are no comments for Property SampleMatrix in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("SampleMatrix")>  _
    Public Property SampleMatrix() As String
        Get
            Return Me._SampleMatrix
        End Get
        Set
            ' Every setter in this class stores first and notifies second, so handlers that read
            ' the property see the new value. There is no equality check, so assigning the current
            ' value again still raises PropertyChanged.
            Me._SampleMatrix = value
            ' The string must equal the property's name, because handlers identify the changed
            ' property only through PropertyChangedEventArgs.PropertyName. A misspelt name would
            ' leave listeners unaware of the change.
            Me.OnPropertyChanged("SampleMatrix")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property SampleClassIndicator in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("SampleClassIndicator")>  _
    Public Property SampleClassIndicator() As String
        Get
            Return Me._SampleClassIndicator
        End Get
        Set
            Me._SampleClassIndicator = value
            Me.OnPropertyChanged("SampleClassIndicator")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property AgencyCode in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("AgencyCode")>  _
    Public Property AgencyCode() As String
        Get
            Return Me._AgencyCode
        End Get
        Set
            Me._AgencyCode = value
            Me.OnPropertyChanged("AgencyCode")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property SampleCount in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("SampleCount")>  _
    Public Property SampleCount() As System.Nullable(Of Integer)
        Get
            Return Me._SampleCount
        End Get
        Set
            ' No range check is made, so Nothing, zero and negative counts are all stored as
            ' given.
            Me._SampleCount = value
            Me.OnPropertyChanged("SampleCount")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property EarliestSample in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("EarliestSample")>  _
    Public Property EarliestSample() As System.Nullable(Of System.DateTimeOffset)
        Get
            Return Me._EarliestSample
        End Get
        Set
            ' Nothing here enforces that EarliestSample precedes MostRecentSample. Each is stored
            ' on its own.
            Me._EarliestSample = value
            Me.OnPropertyChanged("EarliestSample")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property MostRecentSample in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("MostRecentSample")>  _
    Public Property MostRecentSample() As System.Nullable(Of System.DateTimeOffset)
        Get
            Return Me._MostRecentSample
        End Get
        Set
            Me._MostRecentSample = value
            Me.OnPropertyChanged("MostRecentSample")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property PriorSeventies in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("PriorSeventies")>  _
    Public Property PriorSeventies() As System.Nullable(Of Integer)
        Get
            Return Me._PriorSeventies
        End Get
        Set
            ' Like the other count setters, this accepts any Integer or Nothing without
            ' validation.
            Me._PriorSeventies = value
            Me.OnPropertyChanged("PriorSeventies")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Seventies in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Seventies")>  _
    Public Property Seventies() As System.Nullable(Of Integer)
        Get
            Return Me._Seventies
        End Get
        Set
            Me._Seventies = value
            Me.OnPropertyChanged("Seventies")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Eighties in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Eighties")>  _
    Public Property Eighties() As System.Nullable(Of Integer)
        Get
            Return Me._Eighties
        End Get
        Set
            Me._Eighties = value
            Me.OnPropertyChanged("Eighties")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Nineties in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Nineties")>  _
    Public Property Nineties() As System.Nullable(Of Integer)
        Get
            Return Me._Nineties
        End Get
        Set
            Me._Nineties = value
            Me.OnPropertyChanged("Nineties")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property TwoThousands in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("TwoThousands")>  _
    Public Property TwoThousands() As System.Nullable(Of Integer)
        Get
            Return Me._TwoThousands
        End Get
        Set
            Me._TwoThousands = value
            Me.OnPropertyChanged("TwoThousands")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property NoMetals in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("NoMetals")>  _
    Public Property NoMetals() As System.Nullable(Of Integer)
        Get
            Return Me._NoMetals
        End Get
        Set
            ' Nothing links this value to Metals or any other count, so the counts are not checked
            ' against SampleCount or against each other.
            Me._NoMetals = value
            Me.OnPropertyChanged("NoMetals")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Metals in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Metals")>  _
    Public Property Metals() As System.Nullable(Of Integer)
        Get
            Return Me._Metals
        End Get
        Set
            Me._Metals = value
            Me.OnPropertyChanged("Metals")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Pesticides in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Pesticides")>  _
    Public Property Pesticides() As System.Nullable(Of Integer)
        Get
            Return Me._Pesticides
        End Get
        Set
            Me._Pesticides = value
            Me.OnPropertyChanged("Pesticides")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property NoPesticides in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("NoPesticides")>  _
    Public Property NoPesticides() As System.Nullable(Of Integer)
        Get
            Return Me._NoPesticides
        End Get
        Set
            Me._NoPesticides = value
            Me.OnPropertyChanged("NoPesticides")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property StationNo in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("StationNo")>  _
    Public Property StationNo() As String
        Get
            Return Me._StationNo
        End Get
        Set
            ' This key part is stored without validation, so Nothing is accepted here just as it
            ' is for SampleMatrixCode.
            Me._StationNo = value
            Me.OnPropertyChanged("StationNo")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property SampleMatrixCode in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("SampleMatrixCode")>  _
    Public Property SampleMatrixCode() As String
        Get
            Return Me._SampleMatrixCode
        End Get
        Set
            ' Second key part. It is the only value CreateSampleInventory sets.
            Me._SampleMatrixCode = value
            Me.OnPropertyChanged("SampleMatrixCode")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Station in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
    Public Property Station() As Station
        Get
            Return Me._Station
        End Get
        Set
            ' Assigning a Station does not copy its StationNo into this inventory's StationNo, and
            ' setting Nothing does not clear StationNo.
            Me._Station = value
            Me.OnPropertyChanged("Station")
        End Set
    End Property
    
    ''' <summary>
    ''' Declaring the event creates the hidden PropertyChangedEvent delegate field that
    ''' OnPropertyChanged tests. Each handler added with AddHandler is combined into that delegate.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' This method is Protected Overridable, so a subclass can extend notification. An override
    ''' that never calls MyBase would silence every property notification of the entity.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' Reads the event's backing delegate. With no handler attached it is Nothing, and the
        ' method returns without allocating event arguments.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' Passes Me as the sender so that one handler attached to several entities can tell
            ' them apart.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

'''<summary>
'''There are no comments for StationSingle in the schema.
'''</summary>
<Microsoft.OData.Client.OriginalNameAttribute("StationSingle")>  _
Public Class StationSingle
    Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of ixdelia.osip.data.WaterQualityService.Station)
    
    ''' <summary>
    ''' Caches the StationType navigation query, in the same way _Station does in
    ''' SampleInventorySingle. It is Nothing until StationType is first read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationType As StationTypeSingle
    
    ''' <summary>
    ''' Builds a query for one Station at path within context, with the base class deciding
    ''' composability.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String)
        MyBase.New(context, path)
    End Sub
    
    ''' <summary>
    ''' With isComposable False, reading StationType throws NotSupportedException.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
        MyBase.New(context, path, isComposable)
    End Sub
    
    ''' <summary>
    ''' Wraps an existing single-Station query in this class so that the StationType navigation can
    ''' be used on it.
    ''' </summary>
    Public Sub New(ByVal query As Microsoft.OData.Client.DataServiceQuerySingle(Of ixdelia.osip.data.WaterQualityService.Station))
        MyBase.New(query)
    End Sub
    
    '''<summary>
    '''There are no comments for Property StationType in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("StationType")>  _
    Public ReadOnly Property StationType() As StationTypeSingle
        Get
            ' Refuses navigation from a query that cannot take further path segments, before
            ' anything is cached.
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._StationType Is Nothing) Then
                ' Appends a StationType segment to this station's path. Reached from
                ' SampleInventorySingle.Station, the final query targets the station type of that
                ' inventory's station.
                Me._StationType = New StationTypeSingle(Me.Context, Me.GetPath("StationType"))
            End If
            Return Me._StationType
        End Get
    End Property
End Class

'''<summary>
'''There are no comments for Station in the schema.
'''</summary>
<Microsoft.OData.Client.KeyAttribute("StationNo"),  _
 Microsoft.OData.Client.EntitySetAttribute("Stations"),  _
 Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
Public Class Station
    Inherits Microsoft.OData.Client.BaseEntityType
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Backing fields for Station, which is keyed by StationNo alone in the Stations set. Every
    ''' field starts as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationName As String
    
    ''' <summary>
    ''' StationTypeCode is nullable while StationType.TypeCode is a plain Integer, so a Nothing here
    ''' cannot equal any StationType key.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationTypeCode As System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Location As String
    
    ''' <summary>
    ''' Decimal keeps the exact digits of a coordinate instead of rounding to a binary fraction. No
    ''' range is enforced on either coordinate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Latitude As System.Nullable(Of Decimal)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Longitude As System.Nullable(Of Decimal)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _RiverSubBasinCode As String
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _BasinName As String
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationNo As String
    
    ''' <summary>
    ''' Holds a StationType object only after one is assigned. It is independent of
    ''' _StationTypeCode.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationType As StationType
    
    '''<summary>
    '''Create a new Station object.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Shared Function CreateStation(ByVal stationNo As String) As Station
        ' Sets only the StationNo key. Name, coordinates, basin fields and StationType stay
        ' Nothing.
        Dim station As Station = New Station
        station.StationNo = stationNo
        Return station
    End Function
    
    '''<summary>
    '''There are no comments for Property StationName in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("StationName")>  _
    Public Property StationName() As String
        Get
            Return Me._StationName
        End Get
        Set
            ' Same store-then-notify order as every setter in these classes, with no equality
            ' check.
            Me._StationName = value
            Me.OnPropertyChanged("StationName")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property StationTypeCode in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("StationTypeCode")>  _
    Public Property StationTypeCode() As System.Nullable(Of Integer)
        Get
            Return Me._StationTypeCode
        End Get
        Set
            ' Setting the code does not load, replace or clear the StationType object, and the
            ' reverse is also true.
            Me._StationTypeCode = value
            Me.OnPropertyChanged("StationTypeCode")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Location in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Location")>  _
    Public Property Location() As String
        Get
            Return Me._Location
        End Get
        Set
            Me._Location = value
            Me.OnPropertyChanged("Location")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Latitude in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Latitude")>  _
    Public Property Latitude() As System.Nullable(Of Decimal)
        Get
            Return Me._Latitude
        End Get
        Set
            ' Values are stored as given, with no check against a latitude range.
            Me._Latitude = value
            Me.OnPropertyChanged("Latitude")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property Longitude in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Longitude")>  _
    Public Property Longitude() As System.Nullable(Of Decimal)
        Get
            Return Me._Longitude
        End Get
        Set
            ' As with Latitude, no bound is applied, and Nothing is allowed.
            Me._Longitude = value
            Me.OnPropertyChanged("Longitude")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property RiverSubBasinCode in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("RiverSubBasinCode")>  _
    Public Property RiverSubBasinCode() As String
        Get
            Return Me._RiverSubBasinCode
        End Get
        Set
            Me._RiverSubBasinCode = value
            Me.OnPropertyChanged("RiverSubBasinCode")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property BasinName in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("BasinName")>  _
    Public Property BasinName() As String
        Get
            Return Me._BasinName
        End Get
        Set
            Me._BasinName = value
            Me.OnPropertyChanged("BasinName")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property StationNo in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("StationNo")>  _
    Public Property StationNo() As String
        Get
            Return Me._StationNo
        End Get
        Set
            ' The key is stored without validation. This setter is also what CreateStation uses to
            ' set it.
            Me._StationNo = value
            Me.OnPropertyChanged("StationNo")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property StationType in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("StationType")>  _
    Public Property StationType() As StationType
        Get
            Return Me._StationType
        End Get
        Set
            ' Assigning a StationType does not update StationTypeCode.
            Me._StationType = value
            Me.OnPropertyChanged("StationType")
        End Set
    End Property
    
    ''' <summary>
    ''' Backing delegate for this event is PropertyChangedEvent, and it is tested in
    ''' OnPropertyChanged.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' No handler means the delegate is Nothing, so nothing is raised and no arguments are
        ' allocated.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' Raised synchronously on the calling thread, so handlers run before the setter
            ' returns.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

'''<summary>
'''There are no comments for StationTypeSingle in the schema.
'''</summary>
<Microsoft.OData.Client.OriginalNameAttribute("StationTypeSingle")>  _
Public Class StationTypeSingle
    Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of ixdelia.osip.data.WaterQualityService.StationType)
    
    ''' <summary>
    ''' StationTypeSingle ends the navigation chain. It has no navigation property, so it only
    ''' addresses the station type itself. Its constructors take a context and path, optionally with
    ''' composability, or wrap an existing query.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String)
        MyBase.New(context, path)
    End Sub
    
    ''' <summary>
    ''' Composability affects only further composition by the base class, since this class adds no
    ''' navigation of its own.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
        MyBase.New(context, path, isComposable)
    End Sub
    
    ''' <summary>
    ''' Wraps an existing single-StationType query, such as a query that addresses one StationType.
    ''' </summary>
    Public Sub New(ByVal query As Microsoft.OData.Client.DataServiceQuerySingle(Of ixdelia.osip.data.WaterQualityService.StationType))
        MyBase.New(query)
    End Sub
End Class

'''<summary>
'''There are no comments for StationType in the schema.
'''</summary>
<Microsoft.OData.Client.KeyAttribute("TypeCode"),  _
 Microsoft.OData.Client.EntitySetAttribute("StationTypes"),  _
 Microsoft.OData.Client.OriginalNameAttribute("StationType")>  _
Public Class StationType
    Inherits Microsoft.OData.Client.BaseEntityType
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' StationType is keyed by TypeCode in the StationTypes set. _Name starts as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Name As String
    
    ''' <summary>
    ''' This field is non-nullable, so a StationType built with New rather than CreateStationType
    ''' has TypeCode 0 as its key value until one is set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _TypeCode As Integer
    
    '''<summary>
    '''Create a new StationType object.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Shared Function CreateStationType(ByVal typeCode As Integer) As StationType
        ' Sets the TypeCode key through its setter. Name stays Nothing.
        Dim stationType As StationType = New StationType
        stationType.TypeCode = typeCode
        Return stationType
    End Function
    
    '''<summary>
    '''There are no comments for Property Name in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("Name")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
            Me.OnPropertyChanged("Name")
        End Set
    End Property
    
    '''<summary>
    '''There are no comments for Property TypeCode in the schema.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Microsoft.OData.Client.OriginalNameAttribute("TypeCode")>  _
    Public Property TypeCode() As Integer
        Get
            Return Me._TypeCode
        End Get
        Set
            ' Stores the key without validation, so 0 and negative codes are accepted.
            Me._TypeCode = value
            ' The name string must match the property name exactly, since handlers key on it.
            Me.OnPropertyChanged("TypeCode")
        End Set
    End Property
    
    ''' <summary>
    ''' Backing delegate for this event is PropertyChangedEvent, and it is checked before each
    ''' raise.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' Returns without doing anything when no handler is subscribed.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' Sender is this StationType, and PropertyName is the string given by the setter.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class
End Namespace
