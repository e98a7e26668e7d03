Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Services.Client
Imports System.Data.Services.Common

Namespace AQHI

    '''<summary>
    ''' There are no comments for Parameter in the schema.
    '''</summary>
    <EntitySet("Parameters"), DataServiceKey("Id")> _
    Public Class Parameter
        Implements System.ComponentModel.INotifyPropertyChanged

#Region "Primitive Properties"

        '''<summary>
        ''' There are no comments for Property ID in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
                ' The field is assigned before the notification so handlers read the new value.
                ' The string must match the property name exactly, because bindings match on it;
                ' renaming the property without this string leaves views stale.
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        ''' <summary>
        ''' Id is the key named in DataServiceKey("Id"), so renaming this property also requires
        ''' changing that attribute.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Id As Integer

        '''<summary>
        ''' There are no comments for Property Abbreviation in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Abbreviation() As String
            Get
                Return Me._Abbreviation
            End Get
            Set(ByVal value As String)
                Me._Abbreviation = value
                Me.OnPropertyChanged("Abbreviation")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Abbreviation As String

        '''<summary>
        ''' There are no comments for Property Name in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Name As String

        '''<summary>
        ''' There are no comments for Property ShortName in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set(ByVal value As String)
                Me._ShortName = value
                Me.OnPropertyChanged("ShortName")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ShortName As String

        '''<summary>
        ''' There are no comments for Property Description in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set(ByVal value As String)
                Me._Description = value
                Me.OnPropertyChanged("Description")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Description As String

        '''<summary>
        ''' There are no comments for Property Objective in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Objective() As Nullable(Of Decimal)
            Get
                ' This is Nothing when no objective is given; check HasValue before reading Value.
                Return Me._Objective
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._Objective = value
                Me.OnPropertyChanged("Objective")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Objective As Nullable(Of Decimal)

        '''<summary>
        ''' There are no comments for Property Decimals in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Decimals() As Nullable(Of Integer)
            Get
                ' This is Nothing when unset; check HasValue before using it as a count.
                Return Me._Decimals
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._Decimals = value
                Me.OnPropertyChanged("Decimals")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Decimals As Nullable(Of Integer)

        '''<summary>
        ''' There are no comments for Property UnitCode in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property UnitCode() As String
            Get
                Return Me._UnitCode
            End Get
            Set(ByVal value As String)
                Me._UnitCode = value
                Me.OnPropertyChanged("UnitCode")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _UnitCode As String

        '''<summary>
        ''' There are no comments for Property UnitCodeName in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property UnitCodeName() As String
            Get
                Return Me._UnitCodeName
            End Get
            Set(ByVal value As String)
                Me._UnitCodeName = value
                Me.OnPropertyChanged("UnitCodeName")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _UnitCodeName As String

#End Region
#Region "Navigation Properties"

        '''<summary>
        ''' There are no comments for StationMeasurements in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StationMeasurements() As DataServiceCollection(Of StationMeasurement)
            Get
                Return Me._StationMeasurements
            End Get
            Set(ByVal value As DataServiceCollection(Of StationMeasurement))
                ' Assigning a new collection drops the old instance, and handlers attached to it
                ' are not moved over. Views bound to it must rebind on this notification.
                ' Assigning Nothing makes the getter return Nothing.
                Me._StationMeasurements = value
                Me.OnPropertyChanged("StationMeasurements")
            End Set
        End Property
        ''' <summary>
        ''' The collection starts empty with no DataServiceContext and TrackingMode.None, so items
        ''' added to it are not reported to any context and are not saved unless that context is
        ''' told about them separately. Starting empty rather than Nothing lets callers enumerate it
        ''' without a null check until a setter assigns Nothing.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StationMeasurements As DataServiceCollection(Of StationMeasurement) = New DataServiceCollection(Of StationMeasurement)(Nothing, TrackingMode.None)

        '''<summary>
        ''' There are no comments for StationMeasurementsDeterminedBy in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StationMeasurementsDeterminedBy() As DataServiceCollection(Of StationMeasurement)
            Get
                Return Me._StationMeasurementsDeterminedBy
            End Get
            Set(ByVal value As DataServiceCollection(Of StationMeasurement))
                Me._StationMeasurementsDeterminedBy = value
                Me.OnPropertyChanged("StationMeasurementsDeterminedBy")
            End Set
        End Property
        ''' <summary>
        ''' This is the same untracked, initially empty collection as StationMeasurements, kept as a
        ''' separate instance; an item in one is not added to the other.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StationMeasurementsDeterminedBy As DataServiceCollection(Of StationMeasurement) = New DataServiceCollection(Of StationMeasurement)(Nothing, TrackingMode.None)

        '''<summary>
        ''' There are no comments for CommunityMeasurements in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CommunityMeasurements() As DataServiceCollection(Of CommunityMeasurement)
            Get
                Return Me._CommunityMeasurements
            End Get
            Set(ByVal value As DataServiceCollection(Of CommunityMeasurement))
                Me._CommunityMeasurements = value
                Me.OnPropertyChanged("CommunityMeasurements")
            End Set
        End Property
        ''' <summary>
        ''' This is an untracked, initially empty collection, like the others on this class.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _CommunityMeasurements As DataServiceCollection(Of CommunityMeasurement) = New DataServiceCollection(Of CommunityMeasurement)(Nothing, TrackingMode.None)

        '''<summary>
        ''' There are no comments for CommunityMeasurementsDeterminedBy in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CommunityMeasurementsDeterminedBy() As DataServiceCollection(Of CommunityMeasurement)
            Get
                Return Me._CommunityMeasurementsDeterminedBy
            End Get
            Set(ByVal value As DataServiceCollection(Of CommunityMeasurement))
                Me._CommunityMeasurementsDeterminedBy = value
                Me.OnPropertyChanged("CommunityMeasurementsDeterminedBy")
            End Set
        End Property
        ''' <summary>
        ''' This is an untracked, initially empty collection, separate from CommunityMeasurements.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _CommunityMeasurementsDeterminedBy As DataServiceCollection(Of CommunityMeasurement) = New DataServiceCollection(Of CommunityMeasurement)(Nothing, TrackingMode.None)

        '''<summary>
        ''' There are no comments for MonitoredByStation in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property MonitoredByStation() As DataServiceCollection(Of Station)
            Get
                Return Me._MonitoredByStation
            End Get
            Set(ByVal value As DataServiceCollection(Of Station))
                Me._MonitoredByStation = value
                Me.OnPropertyChanged("MonitoredByStation")
            End Set
        End Property
        ''' <summary>
        ''' This is an untracked, initially empty collection; adding a Station here does not add
        ''' this Parameter to that Station's MonitoredParameters.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _MonitoredByStation As DataServiceCollection(Of Station) = New DataServiceCollection(Of Station)(Nothing, TrackingMode.None)

#End Region

        '''<summary>
        ''' Create a new Parameter object.
        '''</summary>
        '''<param name="ID">Initial value of the Id property.</param>
        '''<param name="abbreviation">Initial value of the Abbreviation property.</param>
        '''<param name="name">Initial value of the Name property.</param>
        '''<param name="description">Initial value of the Description property.</param>
        '''<param name="unitCode">Initial value of the UnitCode property.</param>
        '''<param name="unitCodeName">Initial value of the UnitCodeName property.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateParameter(ByVal iD As Integer, ByVal abbreviation As String, ByVal name As String, ByVal description As String, ByVal unitCode As String, ByVal unitCodeName As String) As Parameter
            ' Only Id and the five string properties are set. Objective and Decimals stay Nothing,
            ' and the navigation collections stay empty. String arguments are not checked, so
            ' Nothing passes straight through.
            Dim newParameter As New Parameter
            newParameter.Id = iD
            newParameter.Abbreviation = abbreviation
            newParameter.Name = name
            newParameter.Description = description
            newParameter.UnitCode = unitCode
            newParameter.UnitCodeName = unitCodeName
            Return newParameter
        End Function

        Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' An override must still raise PropertyChanged, or bound views stop seeing changes.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' The event is raised on every set, even when the new value equals the old one,
            ' because no setter compares values. RaiseEvent with no handlers does nothing, so the
            ' Create functions raise events that nobody hears.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

    '''<summary>
    ''' There are no comments for StationMeasurement in the schema.
    '''</summary>
    <EntitySet("StationMeasurements"), DataServiceKey("Id")> _
    Public Class StationMeasurement
        Implements System.ComponentModel.INotifyPropertyChanged

#Region "Primitive Properties"

        '''<summary>
        ''' There are no comments for Property Id in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        ''' <summary>
        ''' Id is the key named in DataServiceKey("Id"); the two must stay in step.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Id As Integer

        '''<summary>
        ''' There are no comments for Property StationName in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set(ByVal value As String)
                Me._StationName = value
                Me.OnPropertyChanged("StationName")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StationName As String

        '''<summary>
        ''' There are no comments for Property ParameterName in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set(ByVal value As String)
                Me._ParameterName = value
                Me.OnPropertyChanged("ParameterName")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ParameterName As String

        '''<summary>
        ''' There are no comments for Property DeterminantParameterName in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DeterminantParameterName() As String
            Get
                Return Me._DeterminantParameterName
            End Get
            Set(ByVal value As String)
                Me._DeterminantParameterName = value
                Me.OnPropertyChanged("DeterminantParameterName")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DeterminantParameterName As String

        '''<summary>
        ''' There are no comments for Property ReadingDate in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ReadingDate() As Nullable(Of Date)
            Get
                ' This is Nothing when the reading has no date; check HasValue before use.
                Return Me._ReadingDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._ReadingDate = value
                Me.OnPropertyChanged("ReadingDate")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReadingDate As Nullable(Of Date)

        '''<summary>
        ''' There are no comments for Property Value in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Value() As Nullable(Of Decimal)
            Get
                ' This is Nothing when unset, which is distinct from a reading of zero.
                Return Me._Value
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._Value = value
                Me.OnPropertyChanged("Value")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Value As Nullable(Of Decimal)

        '''<summary>
        ''' There are no comments for Property AQHIStatus in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property AQHIStatus() As String
            Get
                Return Me._AQHIStatus
            End Get
            Set(ByVal value As String)
                Me._AQHIStatus = value
                Me.OnPropertyChanged("AQHIStatus")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _AQHIStatus As String

#End Region
#Region "Navigation Properties"

        '''<summary>
        ''' There are no comments for Parameter in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set(ByVal value As Parameter)
                ' Only this reference changes; the setter does not add this measurement to the
                ' Parameter's StationMeasurements or remove it from the old one, so both sides
                ' must be kept in step by the caller.
                Me._Parameter = value
                Me.OnPropertyChanged("Parameter")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Parameter As Parameter

        '''<summary>
        ''' There are no comments for Station in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Station() As Station
            Get
                Return Me._Station
            End Get
            Set(ByVal value As Station)
                ' Only this reference changes; the Station's StationMeasurements collection is not
                ' updated here.
                Me._Station = value
                Me.OnPropertyChanged("Station")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Station As Station

        '''<summary>
        ''' There are no comments for Zone in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Zone() As Zone
            Get
                Return Me._Zone
            End Get
            Set(ByVal value As Zone)
                Me._Zone = value
                Me.OnPropertyChanged("Zone")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Zone As Zone

        '''<summary>
        ''' There are no comments for DeterminedByParameter in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DeterminedByParameter() As Parameter
            Get
                Return Me._DeterminedByParameter
            End Get
            Set(ByVal value As Parameter)
                ' This reference is separate from Parameter and may point to a different
                ' Parameter. Setting it does not touch Parameter, and it does not touch any
                ' collection on the Parameter side.
                Me._DeterminedByParameter = value
                Me.OnPropertyChanged("DeterminedByParameter")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DeterminedByParameter As Parameter

        '''<summary>
        ''' There are no comments for Date in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property [Date]() As [Date]
            Get
                Return Me._Date
            End Get
            Set(ByVal value As [Date])
                Me._Date = value
                ' The notification name is written without brackets; the brackets only escape the
                ' Date keyword in code.
                Me.OnPropertyChanged("Date")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Date As [Date]

        '''<summary>
        ''' There are no comments for Time in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Time() As Time
            Get
                Return Me._Time
            End Get
            Set(ByVal value As Time)
                Me._Time = value
                Me.OnPropertyChanged("Time")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Time As Time

#End Region

        '''<summary>
        ''' Create a new StationMeasurement object.
        '''</summary>
        '''<param name="ID">Initial value of the Id property.</param>
        '''<param name="stationName">Initial value of the StationName property.</param>
        '''<param name="parameterName">Initial value of the ParameterName property.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateStationMeasurement(ByVal iD As Integer, ByVal stationName As String, ByVal parameterName As String) As StationMeasurement
            ' Only the key and the two names are set. ReadingDate, Value and AQHIStatus stay
            ' Nothing, as do the references Parameter, Station, Zone, DeterminedByParameter, Date
            ' and Time.
            Dim measurement As New StationMeasurement
            measurement.Id = iD
            measurement.StationName = stationName
            measurement.ParameterName = parameterName
            Return measurement
        End Function

        Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' The event is raised on every set, with no equality check, as on Parameter.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

    '''<summary>
    ''' There are no comments for Station in the schema.
    '''</summary>
    <EntitySet("Stations"), DataServiceKey("Id")> _
    Public Class Station
        Implements System.ComponentModel.INotifyPropertyChanged

#Region "Primitive Properties"

        '''<summary>
        ''' There are no comments for Property ID in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        ''' <summary>
        ''' Id is the key named in DataServiceKey("Id"); the two must stay in step.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Id As Integer

        '''<summary>
        ''' There are no comments for Property Name in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Name As String

        '''<summary>
        ''' There are no comments for Property Abbreviation in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Abbreviation() As String
            Get
                Return Me._Abbreviation
            End Get
            Set(ByVal value As String)
                Me._Abbreviation = value
                Me.OnPropertyChanged("Abbreviation")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Abbreviation As String

        '''<summary>
        ''' There are no comments for Property Description in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set(ByVal value As String)
                Me._Description = value
                Me.OnPropertyChanged("Description")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Description As String

        '''<summary>
        ''' There are no comments for Property Type in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Type() As String
            Get
                Return Me._Type
            End Get
            Set(ByVal value As String)
                Me._Type = value
                Me.OnPropertyChanged("Type")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Type As String

        '''<summary>
        ''' There are no comments for Property URL in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property URL() As String
            Get
                Return Me._URL
            End Get
            Set(ByVal value As String)
                Me._URL = value
                Me.OnPropertyChanged("URL")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _URL As String

        '''<summary>
        ''' There are no comments for Property Latitude in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Latitude() As Nullable(Of Decimal)
            Get
                ' Latitude and Longitude are each nullable independently, so one can be set while
                ' the other is Nothing.
                Return Me._Latitude
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._Latitude = value
                Me.OnPropertyChanged("Latitude")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Latitude As Nullable(Of Decimal)

        '''<summary>
        ''' There are no comments for Property Longitude in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Longitude() As Nullable(Of Decimal)
            Get
                Return Me._Longitude
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._Longitude = value
                Me.OnPropertyChanged("Longitude")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Longitude As Nullable(Of Decimal)

        '''<summary>
        ''' There are no comments for Property Elevation in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Elevation() As String
            Get
                ' Elevation is held as text; no numeric form or unit is enforced here.
                Return Me._Elevation
            End Get
            Set(ByVal value As String)
                Me._Elevation = value
                Me.OnPropertyChanged("Elevation")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Elevation As String

        '''<summary>
        ''' There are no comments for Property Address in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Address() As String
            Get
                Return Me._Address
            End Get
            Set(ByVal value As String)
                Me._Address = value
                Me.OnPropertyChanged("Address")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Address As String

        '''<summary>
        ''' There are no comments for Property AirshedName in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property AirshedName() As String
            Get
                Return Me._AirshedName
            End Get
            Set(ByVal value As String)
                ' This is a plain string independent of the Airshed reference; setting one leaves
                ' the other unchanged.
                Me._AirshedName = value
                Me.OnPropertyChanged("AirshedName")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _AirshedName As String

#End Region
#Region "Navigation Properties"

        '''<summary>
        ''' There are no comments for StationMeasurements in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StationMeasurements() As DataServiceCollection(Of StationMeasurement)
            Get
                Return Me._StationMeasurements
            End Get
            Set(ByVal value As DataServiceCollection(Of StationMeasurement))
                ' Replacing the collection drops the old instance and any handlers on it;
                ' assigning Nothing makes the getter return Nothing.
                Me._StationMeasurements = value
                Me.OnPropertyChanged("StationMeasurements")
            End Set
        End Property
        ''' <summary>
        ''' This is an untracked, initially empty collection, as on Parameter.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StationMeasurements As DataServiceCollection(Of StationMeasurement) = New DataServiceCollection(Of StationMeasurement)(Nothing, TrackingMode.None)

        '''<summary>
        ''' There are no comments for Airshed in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Airshed() As Airshed
            Get
                Return Me._Airshed
            End Get
            Set(ByVal value As Airshed)
                ' Only this reference changes; AirshedName is a separate string and is not updated
                ' to match.
                Me._Airshed = value
                Me.OnPropertyChanged("Airshed")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Airshed As Airshed

        '''<summary>
        ''' There are no comments for MonitoredParameters in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property MonitoredParameters() As DataServiceCollection(Of Parameter)
            Get
                Return Me._MonitoredParameters
            End Get
            Set(ByVal value As DataServiceCollection(Of Parameter))
                Me._MonitoredParameters = value
                Me.OnPropertyChanged("MonitoredParameters")
            End Set
        End Property
        ''' <summary>
        ''' This is an untracked, initially empty collection; adding a Parameter here does not add
        ''' this Station to that Parameter's MonitoredByStation.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _MonitoredParameters As DataServiceCollection(Of Parameter) = New DataServiceCollection(Of Parameter)(Nothing, TrackingMode.None)

#End Region

        '''<summary>
        ''' Create a new Station object.
        '''</summary>
        '''<param name="ID">Initial value of the Id property.</param>
        '''<param name="name">Initial value of the Name property.</param>
        '''<param name="abbreviation">Initial value of the Abbreviation property.</param>
        '''<param name="description">Initial value of the Description property.</param>
        '''<param name="type">Initial value of the Type property.</param>
        '''<param name="uRL">Initial value of the URL property.</param>
        '''<param name="elevation">Initial value of the Elevation property.</param>
        '''<param name="address">Initial value of the Address property.</param>
        '''<param name="airshedName">Initial value of the AirshedName property.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateStation(ByVal iD As Integer, ByVal name As String, ByVal abbreviation As String, ByVal description As String, ByVal type As String, ByVal uRL As String, ByVal elevation As String, ByVal address As String, ByVal airshedName As String) As Station
            ' Latitude and Longitude are not parameters and stay Nothing until set. The navigation
            ' collections stay empty and Airshed stays Nothing.
            Dim newStation As New Station
            newStation.Id = iD
            newStation.Name = name
            newStation.Abbreviation = abbreviation
            newStation.Description = description
            newStation.Type = type
            newStation.URL = uRL
            newStation.Elevation = elevation
            newStation.Address = address
            newStation.AirshedName = airshedName
            Return newStation
        End Function

        Public Event PropertyChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' The event is raised on every set, with no equality check, as on Parameter.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

End Namespace
