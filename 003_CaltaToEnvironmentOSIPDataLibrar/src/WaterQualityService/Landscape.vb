' Client-side types for an OData water-quality service. Three entity classes (SampleInventory,
' Station, StationType) hold the values the service returns. Three classes ending in Single build
' request paths that each address exactly one such entity. The entity classes mirror the service's
' link chain: a sample inventory points to its station, and a station points to its station type.
' The query classes follow the same chain by adding a navigation segment to their own path. Every
' entity setter stores the value and then raises PropertyChanged, and attributes supply the
' service-side names, keys and entity sets the OData client library uses for mapping.
Option Strict On
Option Explicit On


Namespace WaterQualityService
    
    '''<summary>
    ''' There are no comments for SampleInventorySingle in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("SampleInventorySingle")>  _
    Public Class SampleInventorySingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of SampleInventory)
        
        ''' <summary>
        ''' Cache for the Station child query. It is built on the first read of Station and reused
        ''' after that, so every later read on this instance returns the same StationSingle object
        ''' and any state it holds.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Station As StationSingle
        
        ''' <summary>
        ''' Addresses one SampleInventory at the given path within the given context. This
        ''' constructor leaves composability to the base class's default rather than setting it.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        ''' <summary>
        ''' Like the constructor above, but the caller decides whether segments may be appended.
        ''' Passing False makes the Station property throw NotSupportedException instead of building
        ''' a child query.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
        
        ''' <summary>
        ''' Wraps a single-entity query obtained elsewhere, so that query gains the typed Station
        ''' property without being rebuilt.
        ''' </summary>
        Public Sub New(ByVal query As Global.Microsoft.OData.Client.DataServiceQuerySingle(Of SampleInventory))
            MyBase.New(query)
        End Sub
        
        ''' <summary>
        ''' Returns a query for the station linked to this sample inventory; reading the property
        ''' sends no request. Example: if this query addresses one inventory, the result addresses
        ''' that inventory's Station segment beneath it. StationType on the returned object then
        ''' reaches one step further down the chain.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
        Public ReadOnly Property Station() As StationSingle
            Get
                ' This check runs on every read and comes before the cache lookup, so a query that
                ' is not composable never hands out a child query.
                If Not Me.IsComposable Then
                    Throw New Global.System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._Station Is Nothing) Then
                    ' The child shares this query's context, so its requests and tracking stay in
                    ' the same session. GetPath adds the "Station" segment to this query's own
                    ' path.
                    Me._Station = New StationSingle(Me.Context, Me.GetPath("Station"))
                End If
                ' Later reads return this same cached instance, so callers share one child query
                ' object.
                Return Me._Station
            End Get
        End Property
    End Class
    
    '''<summary>
    ''' There are no comments for SampleInventory in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.KeyAttribute(New String() {"StationNo", "SampleMatrixCode"}),  _
     Global.Microsoft.OData.Client.EntitySetAttribute("SampleInventories"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SampleInventory")>  _
    Public Class SampleInventory
        Inherits Global.Microsoft.OData.Client.BaseEntityType
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields for the values the service sends. In this class, only the property
        ''' setters below write to them, and each write is followed by a change notification.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SampleMatrix As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SampleClassIndicator As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _AgencyCode As String
        
        ''' <summary>
        ''' Nothing means the service supplied no value, which is different from a count of zero.
        ''' Callers must test HasValue before doing arithmetic.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SampleCount As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Sample dates keep their UTC offset. They are Nothing when no date was supplied.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _EarliestSample As Global.System.Nullable(Of Global.System.DateTimeOffset)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _MostRecentSample As Global.System.Nullable(Of Global.System.DateTimeOffset)
        
        ''' <summary>
        ''' The decade counts and the metals and pesticides counts are separate nullable integers.
        ''' Nothing in this class checks that they add up to SampleCount or agree with each other.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _PriorSeventies As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Seventies As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Eighties As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Nineties As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _TwoThousands As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NoMetals As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Metals As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Pesticides As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NoPesticides As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' StationNo and SampleMatrixCode together form this entity's key, as set by the
        ''' KeyAttribute on the class. Two inventories with the same pair count as the same entity
        ''' to the client library.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _StationNo As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SampleMatrixCode As String
        
        ''' <summary>
        ''' Holds the related Station entity object, apart from the StationNo key string. This class
        ''' does not keep the two in step, so setting one leaves the other unchanged.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Station As Station
        
        '''<summary>
        ''' Create a new SampleInventory object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Shared Function CreateSampleInventory(ByVal sampleMatrixCode As String) As SampleInventory
            ' Factory that sets only the SampleMatrixCode half of the key. StationNo and every
            ' other property stay Nothing until the caller sets them.
            Dim inventory As SampleInventory = New SampleInventory()
            ' The assignment goes through the property setter. No handler can be attached to the
            ' new object yet, so no PropertyChanged event is raised here.
            inventory.SampleMatrixCode = sampleMatrixCode
            Return inventory
        End Function
        
        '''<summary>
        ''' There are no comments for Property SampleMatrix in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SampleMatrix")>  _
        Public Property SampleMatrix() As String
            Get
                ' Returns the stored reference as is. Nothing is passed through unchanged.
                Return Me._SampleMatrix
            End Get
            Set
                ' The setter stores the value first and notifies second, so a handler that reads
                ' SampleMatrix sees the new value. There is no equality check, so assigning the
                ' same value again still raises the event.
                Me._SampleMatrix = value
                ' This literal must match the property name. Renaming the property without
                ' changing the string would send listeners a name that no longer exists.
                Me.OnPropertyChanged("SampleMatrix")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property SampleClassIndicator in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SampleClassIndicator")>  _
        Public Property SampleClassIndicator() As String
            Get
                Return Me._SampleClassIndicator
            End Get
            Set
                ' Same store-then-notify pattern as SampleMatrix. Any value, including Nothing or
                ' an empty string, is accepted without validation.
                Me._SampleClassIndicator = value
                Me.OnPropertyChanged("SampleClassIndicator")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property AgencyCode in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("AgencyCode")>  _
        Public Property AgencyCode() As String
            Get
                Return Me._AgencyCode
            End Get
            Set
                ' No format or length check is applied to the agency code.
                Me._AgencyCode = value
                Me.OnPropertyChanged("AgencyCode")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property SampleCount in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SampleCount")>  _
        Public Property SampleCount() As Global.System.Nullable(Of Integer)
            Get
                ' Returns the stored nullable as is. Nothing is not replaced with zero.
                Return Me._SampleCount
            End Get
            Set
                ' Negative values and Nothing are stored unchecked, and the event fires on every
                ' assignment.
                Me._SampleCount = value
                Me.OnPropertyChanged("SampleCount")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property EarliestSample in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("EarliestSample")>  _
        Public Property EarliestSample() As Global.System.Nullable(Of Global.System.DateTimeOffset)
            Get
                Return Me._EarliestSample
            End Get
            Set
                ' EarliestSample and MostRecentSample are set independently. Nothing here ensures
                ' that the earliest date is not after the most recent one.
                Me._EarliestSample = value
                Me.OnPropertyChanged("EarliestSample")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property MostRecentSample in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("MostRecentSample")>  _
        Public Property MostRecentSample() As Global.System.Nullable(Of Global.System.DateTimeOffset)
            Get
                Return Me._MostRecentSample
            End Get
            Set
                ' Setting a new most recent date does not adjust EarliestSample or SampleCount.
                Me._MostRecentSample = value
                Me.OnPropertyChanged("MostRecentSample")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property PriorSeventies in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("PriorSeventies")>  _
        Public Property PriorSeventies() As Global.System.Nullable(Of Integer)
            Get
                Return Me._PriorSeventies
            End Get
            Set
                ' Each decade count setter follows the same steps: store the nullable value, then
                ' raise PropertyChanged with the matching name literal.
                Me._PriorSeventies = value
                Me.OnPropertyChanged("PriorSeventies")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property Seventies in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Seventies")>  _
        Public Property Seventies() As Global.System.Nullable(Of Integer)
            Get
                Return Me._Seventies
            End Get
            Set
                ' Independent of the other decade counts. Changing this one leaves their sum and
                ' SampleCount untouched.
                Me._Seventies = value
                Me.OnPropertyChanged("Seventies")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property Eighties in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Eighties")>  _
        Public Property Eighties() As Global.System.Nullable(Of Integer)
            Get
                Return Me._Eighties
            End Get
            Set
                Me._Eighties = value
                Me.OnPropertyChanged("Eighties")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property Nineties in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Nineties")>  _
        Public Property Nineties() As Global.System.Nullable(Of Integer)
            Get
                Return Me._Nineties
            End Get
            Set
                Me._Nineties = value
                Me.OnPropertyChanged("Nineties")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property TwoThousands in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("TwoThousands")>  _
        Public Property TwoThousands() As Global.System.Nullable(Of Integer)
            Get
                Return Me._TwoThousands
            End Get
            Set
                ' The last decade bucket in this class. There is no further count here for later
                ' years.
                Me._TwoThousands = value
                Me.OnPropertyChanged("TwoThousands")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property NoMetals in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("NoMetals")>  _
        Public Property NoMetals() As Global.System.Nullable(Of Integer)
            Get
                Return Me._NoMetals
            End Get
            Set
                ' NoMetals and Metals are separate fields. Setting one does not recompute the
                ' other.
                Me._NoMetals = value
                Me.OnPropertyChanged("NoMetals")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property Metals in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Metals")>  _
        Public Property Metals() As Global.System.Nullable(Of Integer)
            Get
                Return Me._Metals
            End Get
            Set
                Me._Metals = value
                Me.OnPropertyChanged("Metals")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property Pesticides in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Pesticides")>  _
        Public Property Pesticides() As Global.System.Nullable(Of Integer)
            Get
                Return Me._Pesticides
            End Get
            Set
                ' Pesticides and NoPesticides are likewise independent. For example, raising
                ' Pesticides from 3 to 4 leaves NoPesticides unchanged.
                Me._Pesticides = value
                Me.OnPropertyChanged("Pesticides")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property NoPesticides in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("NoPesticides")>  _
        Public Property NoPesticides() As Global.System.Nullable(Of Integer)
            Get
                Return Me._NoPesticides
            End Get
            Set
                Me._NoPesticides = value
                Me.OnPropertyChanged("NoPesticides")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property StationNo in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StationNo")>  _
        Public Property StationNo() As String
            Get
                Return Me._StationNo
            End Get
            Set
                ' Changing StationNo changes half of this entity's key. The class does not update
                ' the Station reference to match.
                Me._StationNo = value
                Me.OnPropertyChanged("StationNo")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property SampleMatrixCode in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SampleMatrixCode")>  _
        Public Property SampleMatrixCode() As String
            Get
                Return Me._SampleMatrixCode
            End Get
            Set
                ' The other half of the key. CreateSampleInventory sets it through this setter.
                Me._SampleMatrixCode = value
                Me.OnPropertyChanged("SampleMatrixCode")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property Station in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
        Public Property Station() As Station
            Get
                ' Returns Nothing unless a Station object was assigned, so callers reading station
                ' details through this property must check for Nothing first.
                Return Me._Station
            End Get
            Set
                ' Assigning a Station object does not copy its StationNo into this entity's
                ' StationNo field.
                Me._Station = value
                Me.OnPropertyChanged("Station")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised through OnPropertyChanged after every setter in this class. Listeners receive
        ''' this entity as the sender and the property's name in the event arguments.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter in the class goes through this method. Because it is Protected Overridable,
        ''' a derived class can intercept or extend the notification.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is the backing delegate Visual Basic creates for the
            ' PropertyChanged event. When it is Nothing, no handler is attached, and the check
            ' avoids building event arguments nobody would read.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    '''<summary>
    ''' There are no comments for StationSingle in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("StationSingle")>  _
    Public Class StationSingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of Station)
        
        ''' <summary>
        ''' Cache for the StationType child query, built on first read and reused in the same way as
        ''' the Station cache in SampleInventorySingle.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _StationType As StationTypeSingle
        
        ''' <summary>
        ''' The constructors match those of SampleInventorySingle but are typed for Station. This
        ''' one leaves composability at the base default.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        ''' <summary>
        ''' Passing False for isComposable makes the StationType property throw.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
        
        ''' <summary>
        ''' Wraps an existing single-station query so it gains the typed StationType property.
        ''' </summary>
        Public Sub New(ByVal query As Global.Microsoft.OData.Client.DataServiceQuerySingle(Of Station))
            MyBase.New(query)
        End Sub
        
        ''' <summary>
        ''' Returns a query for this station's type. Together with SampleInventorySingle.Station, it
        ''' lets a caller walk from an inventory to its station's type as one composed path, with no
        ''' request sent until the query runs.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StationType")>  _
        Public ReadOnly Property StationType() As StationTypeSingle
            Get
                ' This check runs on every read, before the cache lookup, in the same way as the
                ' Station property.
                If Not Me.IsComposable Then
                    Throw New Global.System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._StationType Is Nothing) Then
                    ' Adds the "StationType" segment to this query's path. For a path ending in a
                    ' Station segment, the result ends in Station followed by StationType, and it
                    ' shares the same context.
                    Me._StationType = New StationTypeSingle(Me.Context, Me.GetPath("StationType"))
                End If
                Return Me._StationType
            End Get
        End Property
    End Class
    
    '''<summary>
    ''' There are no comments for Station in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.KeyAttribute("StationNo"),  _
     Global.Microsoft.OData.Client.EntitySetAttribute("Stations"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
    Public Class Station
        Inherits Global.Microsoft.OData.Client.BaseEntityType
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields for Station. In this class, only the setters below write them, and each
        ''' write is followed by a change notification.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _StationName As String
        
        ''' <summary>
        ''' Numeric type code, nullable. It sits alongside the StationType object, and this class
        ''' does not keep it equal to that object's TypeCode.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _StationTypeCode As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Location As String
        
        ''' <summary>
        ''' Coordinates are nullable Decimal, so Nothing marks an unknown position. No range check
        ''' keeps them within valid degrees.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Latitude As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Longitude As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _RiverSubBasinCode As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _BasinName As String
        
        ''' <summary>
        ''' The key of Station, per its KeyAttribute. It holds the same kind of value as
        ''' SampleInventory's StationNo.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _StationNo As String
        
        ''' <summary>
        ''' The related StationType entity object. It stays Nothing until something assigns it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _StationType As StationType
        
        '''<summary>
        ''' Create a new Station object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Shared Function CreateStation(ByVal stationNo As String) As Station
            ' Factory that sets only the StationNo key. No handler is attached to the new object,
            ' so the setter call raises no event.
            Dim newStation As Station = New Station()
            newStation.StationNo = stationNo
            Return newStation
        End Function
        
        '''<summary>
        ''' There are no comments for Property StationName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StationName")>  _
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set
                ' Stored as given, with no check for Nothing or empty text.
                Me._StationName = value
                Me.OnPropertyChanged("StationName")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property StationTypeCode in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StationTypeCode")>  _
        Public Property StationTypeCode() As Global.System.Nullable(Of Integer)
            Get
                Return Me._StationTypeCode
            End Get
            Set
                ' Setting the code leaves the StationType object unchanged, and setting
                ' StationType leaves this code unchanged.
                Me._StationTypeCode = value
                Me.OnPropertyChanged("StationTypeCode")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property Location in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Location")>  _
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
        ''' There are no comments for Property Latitude in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Latitude")>  _
        Public Property Latitude() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Latitude
            End Get
            Set
                ' Latitude and Longitude are set separately. Between the two assignments, a
                ' listener can see a position where only one coordinate is new.
                Me._Latitude = value
                Me.OnPropertyChanged("Latitude")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property Longitude in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Longitude")>  _
        Public Property Longitude() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Longitude
            End Get
            Set
                Me._Longitude = value
                Me.OnPropertyChanged("Longitude")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property RiverSubBasinCode in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("RiverSubBasinCode")>  _
        Public Property RiverSubBasinCode() As String
            Get
                Return Me._RiverSubBasinCode
            End Get
            Set
                ' RiverSubBasinCode and BasinName are independent. Changing the code does not
                ' update the name.
                Me._RiverSubBasinCode = value
                Me.OnPropertyChanged("RiverSubBasinCode")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property BasinName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("BasinName")>  _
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
        ''' There are no comments for Property StationNo in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StationNo")>  _
        Public Property StationNo() As String
            Get
                Return Me._StationNo
            End Get
            Set
                ' The key can be changed at any time. No other property, and no SampleInventory
                ' that refers to this station, is adjusted.
                Me._StationNo = value
                Me.OnPropertyChanged("StationNo")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property StationType in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StationType")>  _
        Public Property StationType() As StationType
            Get
                ' Nothing unless assigned, so check for Nothing before reading its Name or
                ' TypeCode.
                Return Me._StationType
            End Get
            Set
                Me._StationType = value
                Me.OnPropertyChanged("StationType")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised after each setter in Station, with this station as the sender and the property
        ''' name as the argument.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Station's setters all go through this method. It can be overridden in the same way as
        ''' the one in SampleInventory.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Skips building event arguments when no handler is attached to the event's backing
            ' delegate.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    '''<summary>
    ''' There are no comments for StationTypeSingle in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("StationTypeSingle")>  _
    Public Class StationTypeSingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of StationType)
        
        ''' <summary>
        ''' StationType has no navigation properties here, so this query class offers only
        ''' constructors. It is the last link in the chain of Single classes.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        ''' <summary>
        ''' The flag is kept by the base class. No property of this class reads it.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
        
        ''' <summary>
        ''' Wraps an existing query for a single StationType.
        ''' </summary>
        Public Sub New(ByVal query As Global.Microsoft.OData.Client.DataServiceQuerySingle(Of StationType))
            MyBase.New(query)
        End Sub
    End Class
    
    '''<summary>
    ''' There are no comments for StationType in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.KeyAttribute("TypeCode"),  _
     Global.Microsoft.OData.Client.EntitySetAttribute("StationTypes"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("StationType")>  _
    Public Class StationType
        Inherits Global.Microsoft.OData.Client.BaseEntityType
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The type's display name. It may be Nothing when the service sends none.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Name As String
        
        ''' <summary>
        ''' The key of StationType. It is a plain Integer rather than a nullable one, so an object
        ''' whose key was never set reports 0 instead of Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _TypeCode As Integer
        
        '''<summary>
        ''' Create a new StationType object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Shared Function CreateStationType(ByVal typeCode As Integer) As StationType
            ' Factory that sets only TypeCode. Name stays Nothing until it is assigned.
            Dim newStationType As StationType = New StationType()
            newStationType.TypeCode = typeCode
            Return newStationType
        End Function
        
        '''<summary>
        ''' There are no comments for Property Name in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Name")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                ' No check is applied, so Nothing and empty strings are stored as given.
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        
        '''<summary>
        ''' There are no comments for Property TypeCode in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
         Global.Microsoft.OData.Client.OriginalNameAttribute("TypeCode")>  _
        Public Property TypeCode() As Integer
            Get
                Return Me._TypeCode
            End Get
            Set
                ' Changing TypeCode does not update StationTypeCode on any Station that refers to
                ' this type.
                Me._TypeCode = value
                Me.OnPropertyChanged("TypeCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised after each setter in StationType, with this object as the sender.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Both StationType setters go through this method, which works the same way as in the
        ''' other two entity classes.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Event arguments are built only when at least one handler is attached.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
End Namespace
