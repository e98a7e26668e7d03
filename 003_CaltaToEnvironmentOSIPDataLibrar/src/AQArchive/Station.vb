Imports System.Data.Services.Client
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive

Namespace AQArchive
    
    ''' <summary>
    ''' Binds this class to the "Stations" entity set, with Id as the key. ShortName goes into the
    ''' Atom title, Name into the summary and Owner into the author name. The final True keeps each
    ''' value in the property content as well. These strings must be edited together with any
    ''' renamed property.
    ''' </summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("Stations"), _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Name", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("ShortName", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Owner", Global.System.Data.Services.Common.SyndicationItemProperty.AuthorName, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")> _
    Public Class Station
        
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Creates every navigation collection up front, so none of them is Nothing after
        ''' construction unless a caller later assigns Nothing through a setter.
        ''' </summary>
        Public Sub New()
            ' MyBase.New only runs the Object constructor. Until the assignments below run, the
            ' scalar fields hold their type defaults: 0 for Id and Elevation, Nothing for the
            ' strings and the nullable fields, and Date.MinValue for EffectiveStartDate.
            MyBase.New
            ' Nothing means the collection starts with no items. TrackingMode.None means it is not
            ' bound to a DataServiceContext, so adding or removing items is not recorded as a
            ' change to save.
            Me._DailyAverageMeasurements = New Global.System.Data.Services.Client.DataServiceCollection(Of DailyAverageMeasurement)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
            ' Each station gets its own new collection instance, so two Station objects never
            ' share a list after construction. Adding a monthly average to one station leaves
            ' every other station's list unchanged.
            Me._MonthlyAverageMeasurements = New Global.System.Data.Services.Client.DataServiceCollection(Of MonthlyAverageMeasurement)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
            ' Measurements follows the same pattern: it starts empty and untracked. A caller that
            ' reads the property right after construction gets an empty collection it can
            ' enumerate without a Nothing check.
            Me._Measurements = New Global.System.Data.Services.Client.DataServiceCollection(Of Measurement)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
            ' Exceedances is created last, but the order of these four lines does not matter. None
            ' of them reads another field, and no PropertyChanged event is raised, because the
            ' backing fields are written directly rather than through the setters.
            Me._Exceedances = New Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        End Sub
        
        #Region "Primitive Properties"
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                ' The getter returns the stored key as it is. Nothing here fetches or validates
                ' it, so a freshly constructed Station reports Id 0 until the setter or
                ' CreateStation assigns a value.
                Return Me._Id
            End Get
            Set
                ' Id is the key named in DataServiceKeyAttribute, so the value stored here is what
                ' identifies this station within the Stations entity set.
                Me._Id = value
                ' Each setter raises PropertyChanged with its own property name, unconditionally.
                ' That name must stay identical to the property name for listeners to match it.
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                ' Any string is stored exactly as given, including Nothing and the empty string,
                ' with no trimming. Because Name is mapped to the Atom summary, that same value is
                ' what appears there.
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set
                ' ShortName is the value mapped to the Atom title. A Nothing stored here therefore
                ' gives an entry with no title text as well as an empty property.
                Me._ShortName = value
                Me.OnPropertyChanged("ShortName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ShortName As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Type() As String
            Get
                Return Me._Type
            End Get
            Set
                ' Type accepts any string, including Nothing. No list of allowed station types is
                ' enforced in this class.
                Me._Type = value
                Me.OnPropertyChanged("Type")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Type As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Status() As String
            Get
                Return Me._Status
            End Get
            Set
                ' Status is free text. Code that compares it elsewhere depends on exact spelling
                ' and case, because nothing here normalises the value.
                Me._Status = value
                Me.OnPropertyChanged("Status")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Status As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Owner() As String
            Get
                Return Me._Owner
            End Get
            Set
                ' Owner feeds the Atom author name through the class-level mapping. The value is
                ' also kept in the property content, so readers can take it from either place.
                Me._Owner = value
                Me.OnPropertyChanged("Owner")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Owner As String
        
        ''' <summary>
        ''' EffectiveStartDate is a non-nullable Date, so if it is never set it holds Date.MinValue
        ''' rather than Nothing. EffectiveEndDate is nullable and may legitimately be Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EffectiveStartDate() As Date
            Get
                Return Me._EffectiveStartDate
            End Get
            Set
                ' A Date carries a time of day and a Kind, and both are stored unchanged. For
                ' example, midnight local time and midnight UTC on the same day are stored as
                ' different values.
                Me._EffectiveStartDate = value
                Me.OnPropertyChanged("EffectiveStartDate")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EffectiveStartDate As Date
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EffectiveEndDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._EffectiveEndDate
            End Get
            Set
                ' Nothing here checks that the end date falls after EffectiveStartDate. Assigning
                ' Nothing clears any earlier end date and still raises the change notification.
                Me._EffectiveEndDate = value
                Me.OnPropertyChanged("EffectiveEndDate")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EffectiveEndDate As Global.System.Nullable(Of Date)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LocationDescription() As String
            Get
                Return Me._LocationDescription
            End Get
            Set
                ' LocationDescription is stored verbatim, with no length limit or formatting
                ' applied in this class.
                Me._LocationDescription = value
                Me.OnPropertyChanged("LocationDescription")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LocationDescription As String
        
        ''' <summary>
        ''' Elevation has no unit of its own and is meaningful only together with ElevationUnit.
        ''' Nothing here converts the value or checks the pair.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Elevation() As Decimal
            Get
                Return Me._Elevation
            End Get
            Set
                ' Because Elevation is not nullable, a station whose elevation was never set reads
                ' as 0. That is indistinguishable from a station that really sits at elevation 0.
                Me._Elevation = value
                Me.OnPropertyChanged("Elevation")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Elevation As Decimal
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ElevationUnit() As String
            Get
                Return Me._ElevationUnit
            End Get
            Set
                ' Whatever text is stored here is the only record of the unit. Changing it without
                ' also changing Elevation reinterprets the existing number, for example 100 read
                ' first in one unit and then in another.
                Me._ElevationUnit = value
                Me.OnPropertyChanged("ElevationUnit")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ElevationUnit As String
        
        ''' <summary>
        ''' Latitude and Longitude are each nullable, so either can be Nothing without the other.
        ''' The factory sets neither of them.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Latitude() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Latitude
            End Get
            Set
                ' A stored Latitude of Nothing means no value, which is distinct from 0. Code that
                ' reads it must check HasValue before using Value, or Value throws.
                Me._Latitude = value
                Me.OnPropertyChanged("Latitude")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Latitude As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Longitude() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Longitude
            End Get
            Set
                ' Longitude is stored independently of Latitude. A station can therefore end up
                ' with one coordinate set and the other Nothing.
                Me._Longitude = value
                Me.OnPropertyChanged("Longitude")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Longitude As Global.System.Nullable(Of Decimal)
        
        #End Region
        
        #Region "Navigation Properties"
        
        ''' <summary>
        ''' Assigning a new collection replaces the one created in the constructor and raises a
        ''' change for this property. Code still holding the old reference keeps seeing the old
        ''' collection.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DailyAverageMeasurements() As Global.System.Data.Services.Client.DataServiceCollection(Of DailyAverageMeasurement)
            Get
                ' The getter returns the same instance on every call, with no lazy loading.
                ' Callers see whatever list the constructor or the last setter call stored.
                Return Me._DailyAverageMeasurements
            End Get
            Set
                ' The setter accepts Nothing, and after that the getter returns Nothing. This is
                ' the only way these collections can stop being non-Nothing.
                Me._DailyAverageMeasurements = value
                Me.OnPropertyChanged("DailyAverageMeasurements")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DailyAverageMeasurements As Global.System.Data.Services.Client.DataServiceCollection(Of DailyAverageMeasurement)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MonthlyAverageMeasurements() As Global.System.Data.Services.Client.DataServiceCollection(Of MonthlyAverageMeasurement)
            Get
                Return Me._MonthlyAverageMeasurements
            End Get
            Set
                ' Replacing the monthly collection here does not copy items from the old one. Any
                ' items the old collection held are simply no longer reachable through this
                ' property.
                Me._MonthlyAverageMeasurements = value
                Me.OnPropertyChanged("MonthlyAverageMeasurements")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthlyAverageMeasurements As Global.System.Data.Services.Client.DataServiceCollection(Of MonthlyAverageMeasurement)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As Global.System.Data.Services.Client.DataServiceCollection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set
                ' Measurements is replaced wholesale in the same way. Listeners get one
                ' notification named "Measurements", not one notification per item.
                Me._Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As Global.System.Data.Services.Client.DataServiceCollection(Of Measurement)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Exceedances() As Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance)
            Get
                Return Me._Exceedances
            End Get
            Set
                ' Exceedances follows the same replace-and-notify rule as the other three
                ' navigation properties.
                Me._Exceedances = value
                Me.OnPropertyChanged("Exceedances")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Exceedances As Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance)
        
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        ''' <summary>
        ''' In Visual Basic, handlers attached to this event are held in the hidden
        ''' PropertyChangedEvent field that OnPropertyChanged tests before raising.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter calls this method, so a derived class can override it to react to every
        ''' change. An override that does not call the base method stops all listeners from hearing
        ''' about changes.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is Nothing while no handler is attached, and in that case
            ' nothing is raised or allocated.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                ' The sender is always this station, and a new event-args object carrying the
                ' given name is built for each notification.
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
        #End Region
        
        #Region "Factory Method"
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateStation(ID As Integer, name As String, shortName As String, type As String, status As String, owner As String, effectiveStartDate As Date, locationDescription As String, elevation As Decimal, elevationUnit As String) As Station
            ' Building through New means the four navigation collections already exist before any
            ' property is assigned.
            Dim station As Station = New Station()
            ' Each assignment goes through its setter. A brand-new station has no handlers yet, so
            ' the handler check inside OnPropertyChanged finds Nothing for all ten assignments,
            ' and none of them raises an event.
            station.Id = ID
            station.Name = name
            station.ShortName = shortName
            station.Type = type
            station.Status = status
            station.Owner = owner
            ' EffectiveEndDate, Latitude and Longitude are not parameters of this method, so they
            ' stay Nothing on the returned station until a caller sets them.
            station.EffectiveStartDate = effectiveStartDate
            station.LocationDescription = locationDescription
            station.Elevation = elevation
            station.ElevationUnit = elevationUnit
            ' The station is returned detached. Nothing in this method attaches it to a
            ' DataServiceContext, so it is not tracked for saving.
            Return station
        End Function
        
        #End Region
        
    End Class
End Namespace
