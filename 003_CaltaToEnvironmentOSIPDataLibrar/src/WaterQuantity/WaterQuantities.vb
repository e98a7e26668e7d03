Imports System
Imports System.ComponentModel
Imports System.Data.Services.Client
Imports System.Data.Services.Common

Namespace WaterQuantity
    
    '''<summary>
    '''There are no comments for Measurement in the schema.
    '''</summary>
    <EntitySetAttribute("Measurements"),  _
     EntityPropertyMappingAttribute("ReadingDate", SyndicationItemProperty.Published, SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("Value", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("ParameterName", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, true),  _
     DataServiceKeyAttribute("Key")>  _
    Public Class Measurement
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        #Region "Factory Method"
        
        '''<summary>
        '''Create a new Measurement object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        '''<param name="stationKey">Initial value of StationKey.</param>
        '''<param name="sensorKey">Initial value of SensorKey.</param>
        '''<param name="parameterKey">Initial value of ParameterKey.</param>
        '''<param name="samplingIntervalKey">Initial value of SamplingIntervalKey.</param>
        '''<param name="readingDate">Initial value of ReadingDate.</param>
        '''<param name="value">Initial value of Value.</param>
        '''<param name="dataQuality">Initial value of DataQuality.</param>
        '''<param name="dataType">Initial value of DataType.</param>
        '''<param name="parameterName">Initial value of ParameterName.</param>
        '''<param name="sensorName">Initial value of SensorName.</param>
        '''<param name="stationName">Initial value of StationName.</param>
        '''<param name="samplingIntervalName">Initial value of SamplingIntervalName.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateMeasurement(ByVal key As Integer, ByVal stationKey As Short, ByVal sensorKey As Short, ByVal parameterKey As Short, ByVal samplingIntervalKey As Short, ByVal readingDate As Date, ByVal value As Decimal, ByVal dataQuality As Integer, ByVal dataType As Integer, ByVal parameterName As String, ByVal sensorName As String, ByVal stationName As String, ByVal samplingIntervalName As String) As Measurement
            ' Every assignment below goes through a property setter, but nothing can have
            ' subscribed to PropertyChanged on an object this new, so building it raises no
            ' events. Units is not among the arguments and stays Nothing, as do the four
            ' navigation properties.
            Dim newMeasurement As Measurement = New Measurement()
            ' Key is the property named by DataServiceKeyAttribute, so it identifies this entity
            ' within the Measurements set.
            newMeasurement.Key = key
            newMeasurement.StationKey = stationKey
            newMeasurement.SensorKey = sensorKey
            newMeasurement.ParameterKey = parameterKey
            newMeasurement.SamplingIntervalKey = samplingIntervalKey
            newMeasurement.ReadingDate = readingDate
            newMeasurement.Value = value
            newMeasurement.DataQuality = dataQuality
            newMeasurement.DataType = dataType
            newMeasurement.ParameterName = parameterName
            newMeasurement.SensorName = sensorName
            newMeasurement.StationName = stationName
            newMeasurement.SamplingIntervalName = samplingIntervalName
            Return newMeasurement
        End Function
        #End Region
        
        #Region "Primitive Properties"
        
        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        Private _Key As Integer
        
        '''<summary>
        '''There are no comments for Property StationKey in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationKey() As Short
            Get
                Return Me._StationKey
            End Get
            Set
                ' StationKey is a Short, so it holds -32,768 to 32,767, and a station key of
                ' 40,000 cannot be stored here. Setting StationKey does not change Station, and
                ' setting Station does not change StationKey; they agree only if the caller
                ' assigns both.
                Me._StationKey = value
                Me.OnPropertyChanged("StationKey")
            End Set
        End Property
        Private _StationKey As Short
        
        '''<summary>
        '''There are no comments for Property SensorKey in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SensorKey() As Short
            Get
                Return Me._SensorKey
            End Get
            Set
                Me._SensorKey = value
                Me.OnPropertyChanged("SensorKey")
            End Set
        End Property
        Private _SensorKey As Short
        
        '''<summary>
        '''There are no comments for Property ParameterKey in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ParameterKey() As Short
            Get
                Return Me._ParameterKey
            End Get
            Set
                Me._ParameterKey = value
                Me.OnPropertyChanged("ParameterKey")
            End Set
        End Property
        Private _ParameterKey As Short
        
        '''<summary>
        '''There are no comments for Property SamplingIntervalKey in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SamplingIntervalKey() As Short
            Get
                Return Me._SamplingIntervalKey
            End Get
            Set
                Me._SamplingIntervalKey = value
                Me.OnPropertyChanged("SamplingIntervalKey")
            End Set
        End Property
        Private _SamplingIntervalKey As Short
        
        '''<summary>
        '''There are no comments for Property ReadingDate in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReadingDate() As Date
            Get
                Return Me._ReadingDate
            End Get
            Set
                ' ReadingDate is mapped to the Atom entry's published element and kept in content
                ' as well. It is a non-nullable Date and reads as Date.MinValue until assigned.
                Me._ReadingDate = value
                Me.OnPropertyChanged("ReadingDate")
            End Set
        End Property
        Private _ReadingDate As Date
        
        '''<summary>
        '''There are no comments for Property Value in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set
                ' Value is mapped to the Atom entry's title with keepInContent set, so it is
                ' written both there and among the entry's properties. As a non-nullable Decimal,
                ' an unassigned Value reads as 0, which cannot be told apart from a real reading
                ' of zero.
                Me._Value = value
                Me.OnPropertyChanged("Value")
            End Set
        End Property
        Private _Value As Decimal
        
        '''<summary>
        '''There are no comments for Property DataQuality in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DataQuality() As Integer
            Get
                Return Me._DataQuality
            End Get
            Set
                ' DataQuality and DataType are plain Integers, and nothing in these setters limits
                ' them to particular codes.
                Me._DataQuality = value
                Me.OnPropertyChanged("DataQuality")
            End Set
        End Property
        Private _DataQuality As Integer
        
        '''<summary>
        '''There are no comments for Property DataType in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DataType() As Integer
            Get
                Return Me._DataType
            End Get
            Set
                Me._DataType = value
                Me.OnPropertyChanged("DataType")
            End Set
        End Property
        Private _DataType As Integer
        
        '''<summary>
        '''There are no comments for Property ParameterName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set
                ' ParameterName is mapped to the Atom entry's summary and kept in content. It is
                ' held apart from the Parameter navigation property, and changing either one
                ' leaves the other as it was.
                Me._ParameterName = value
                Me.OnPropertyChanged("ParameterName")
            End Set
        End Property
        Private _ParameterName As String
        
        '''<summary>
        '''There are no comments for Property Units in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Units() As String
            Get
                Return Me._Units
            End Get
            Set
                ' Units on a measurement is separate from Parameter.Units and is never filled by
                ' CreateMeasurement, so it may be Nothing.
                Me._Units = value
                Me.OnPropertyChanged("Units")
            End Set
        End Property
        Private _Units As String
        
        '''<summary>
        '''There are no comments for Property SensorName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SensorName() As String
            Get
                Return Me._SensorName
            End Get
            Set
                Me._SensorName = value
                Me.OnPropertyChanged("SensorName")
            End Set
        End Property
        Private _SensorName As String
        
        '''<summary>
        '''There are no comments for Property StationName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set
                Me._StationName = value
                Me.OnPropertyChanged("StationName")
            End Set
        End Property
        Private _StationName As String
        
        '''<summary>
        '''There are no comments for Property SamplingIntervalName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SamplingIntervalName() As String
            Get
                Return Me._SamplingIntervalName
            End Get
            Set
                Me._SamplingIntervalName = value
                Me.OnPropertyChanged("SamplingIntervalName")
            End Set
        End Property
        Private _SamplingIntervalName As String
        #End Region
        
        #Region "Navigation Properties"
        
        '''<summary>
        '''There are no comments for Station in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Station() As Station
            Get
                Return Me._Station
            End Get
            Set
                ' Station, Sensor, SamplingInterval and Parameter all start as Nothing and stay so
                ' until assigned. Code reading through them on a fresh Measurement has to allow
                ' for that.
                Me._Station = value
                Me.OnPropertyChanged("Station")
            End Set
        End Property
        Private _Station As Station
        
        '''<summary>
        '''There are no comments for Sensor in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Sensor() As Sensor
            Get
                Return Me._Sensor
            End Get
            Set
                Me._Sensor = value
                Me.OnPropertyChanged("Sensor")
            End Set
        End Property
        Private _Sensor As Sensor
        
        '''<summary>
        '''There are no comments for SamplingInterval in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SamplingInterval() As SamplingInterval
            Get
                Return Me._SamplingInterval
            End Get
            Set
                Me._SamplingInterval = value
                Me.OnPropertyChanged("SamplingInterval")
            End Set
        End Property
        Private _SamplingInterval As SamplingInterval
        
        '''<summary>
        '''There are no comments for Parameter in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set
                Me._Parameter = value
                Me.OnPropertyChanged("Parameter")
            End Set
        End Property
        Private _Parameter As Parameter
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        '''<summary>
        '''This event is raised when the value of the property is changed
        '''</summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''The value of the property is changed
        '''</summary>
        '''<param name="property">property name</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is the hidden field Visual Basic creates for the
            ' PropertyChanged event, and it is Nothing while no handler is attached. Setters call
            ' this even when the new value equals the old one, so assigning the same value again
            ' still notifies.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                ' Handlers receive only this string, so it must match the property name exactly. A
                ' property renamed without its string raises a name that bound views and the data
                ' service client cannot match to any property.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub
        #End Region
    End Class
    
    '''<summary>
    '''There are no comments for Parameter in the schema.
    '''</summary>
    <EntitySetAttribute("Parameters"),  _
     DataServiceKeyAttribute("Key")>  _
    Public Class Parameter
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        #Region "Factory Method"
        
        '''<summary>
        '''Create a new Parameter object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateParameter(ByVal key As Short) As Parameter
            Dim newParameter As Parameter = New Parameter()
            ' CreateParameter sets only Key. Id, Name, ShortName, Units, Description and both
            ' bounds stay Nothing, and the two collections start empty.
            newParameter.Key = key
            Return newParameter
        End Function
        #End Region
        
        #Region "Primitive Properties"
        
        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Short
            Get
                Return Me._Key
            End Get
            Set
                ' Parameter.Key is a Short, the same type as Measurement.ParameterKey, so the two
                ' compare without conversion.
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        Private _Key As Short
        
        '''<summary>
        '''There are no comments for Property Id in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Nullable(Of Integer)
            Get
                Return Me._Id
            End Get
            Set
                ' Id is nullable and held apart from Key. Only Key is named by
                ' DataServiceKeyAttribute for the Parameters set.
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        Private _Id As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property Name in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        Private _Name As String
        
        '''<summary>
        '''There are no comments for Property ShortName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set
                Me._ShortName = value
                Me.OnPropertyChanged("ShortName")
            End Set
        End Property
        Private _ShortName As String
        
        '''<summary>
        '''There are no comments for Property Units in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Units() As String
            Get
                Return Me._Units
            End Get
            Set
                Me._Units = value
                Me.OnPropertyChanged("Units")
            End Set
        End Property
        Private _Units As String
        
        '''<summary>
        '''There are no comments for Property Description in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set
                Me._Description = value
                Me.OnPropertyChanged("Description")
            End Set
        End Property
        Private _Description As String
        
        '''<summary>
        '''There are no comments for Property MinValue in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MinValue() As Nullable(Of Decimal)
            Get
                Return Me._MinValue
            End Get
            Set
                ' MinValue and MaxValue are nullable, and Nothing means that bound is not set.
                ' Neither setter looks at the other bound, so a pair such as MinValue 10 with
                ' MaxValue 5 is stored as given.
                Me._MinValue = value
                Me.OnPropertyChanged("MinValue")
            End Set
        End Property
        Private _MinValue As Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property MaxValue in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MaxValue() As Nullable(Of Decimal)
            Get
                Return Me._MaxValue
            End Get
            Set
                Me._MaxValue = value
                Me.OnPropertyChanged("MaxValue")
            End Set
        End Property
        Private _MaxValue As Nullable(Of Decimal)
        #End Region
        
        #Region "Navigation Properties"
        
        '''<summary>
        '''There are no comments for Measurements in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As DataServiceCollection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set
                ' Assigning replaces the whole collection and drops the old one. Nothing is
                ' accepted, after which the getter returns Nothing instead of an empty collection.
                Me._Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property
        ''' <summary>
        ''' The collection starts empty and is created with no context and TrackingMode.None. Adding
        ''' or removing measurements here is not tracked, and nothing added is sent to the service
        ''' by itself. Each Parameter gets its own collection, so instances never share one.
        ''' </summary>
        Private _Measurements As DataServiceCollection(Of Measurement) = New DataServiceCollection(Of Measurement)(Nothing, TrackingMode.None)
        
        '''<summary>
        '''There are no comments for NRTDailyAverages in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property NRTDailyAverages() As DataServiceCollection(Of NRTDailyAverage)
            Get
                Return Me._NRTDailyAverages
            End Get
            Set
                Me._NRTDailyAverages = value
                Me.OnPropertyChanged("NRTDailyAverages")
            End Set
        End Property
        ''' <summary>
        ''' Built the same way as Measurements: empty, with no context and no tracking.
        ''' </summary>
        Private _NRTDailyAverages As DataServiceCollection(Of NRTDailyAverage) = New DataServiceCollection(Of NRTDailyAverage)(Nothing, TrackingMode.None)
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        '''<summary>
        '''This event is raised when the value of the property is changed
        '''</summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''The value of the property is changed
        '''</summary>
        '''<param name="property">property name</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub
        #End Region
    End Class
    
    '''<summary>
    '''There are no comments for SamplingInterval in the schema.
    '''</summary>
    <EntitySetAttribute("SamplingIntervals"),  _
     EntityPropertyMappingAttribute("Name", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("Description", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, true),  _
     DataServiceKeyAttribute("Key")>  _
    Public Class SamplingInterval
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        #Region "Factory Method"
        
        '''<summary>
        '''Create a new SamplingInterval object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateSamplingInterval(ByVal key As Short) As SamplingInterval
            Dim newSamplingInterval As SamplingInterval = New SamplingInterval()
            ' CreateSamplingInterval sets only Key, so Id, Name and Description start as Nothing.
            newSamplingInterval.Key = key
            Return newSamplingInterval
        End Function
        #End Region
        
        #Region "Primitive Properties"
        
        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Short
            Get
                Return Me._Key
            End Get
            Set
                ' SamplingInterval.Key is a Short, like Measurement.SamplingIntervalKey.
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        Private _Key As Short
        
        '''<summary>
        '''There are no comments for Property Id in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Nullable(Of Integer)
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        Private _Id As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property Name in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                ' Name is mapped to the Atom entry's title and Description to its summary, both
                ' with keepInContent set.
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        Private _Name As String
        
        '''<summary>
        '''There are no comments for Property Description in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set
                Me._Description = value
                Me.OnPropertyChanged("Description")
            End Set
        End Property
        Private _Description As String
        #End Region
        
        #Region "Navigation Properties"
        
        '''<summary>
        '''There are no comments for Measurements in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As DataServiceCollection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set
                Me._Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property
        ''' <summary>
        ''' Each SamplingInterval has its own untracked collection. Filling it does not set the
        ''' SamplingInterval property or SamplingIntervalKey on the measurements added.
        ''' </summary>
        Private _Measurements As DataServiceCollection(Of Measurement) = New DataServiceCollection(Of Measurement)(Nothing, TrackingMode.None)
        
        '''<summary>
        '''There are no comments for NRTDailyAverages in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property NRTDailyAverages() As DataServiceCollection(Of NRTDailyAverage)
            Get
                Return Me._NRTDailyAverages
            End Get
            Set
                Me._NRTDailyAverages = value
                Me.OnPropertyChanged("NRTDailyAverages")
            End Set
        End Property
        Private _NRTDailyAverages As DataServiceCollection(Of NRTDailyAverage) = New DataServiceCollection(Of NRTDailyAverage)(Nothing, TrackingMode.None)
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        '''<summary>
        '''This event is raised when the value of the property is changed
        '''</summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''The value of the property is changed
        '''</summary>
        '''<param name="property">property name</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Like the other classes here, this raises the event only when a handler is attached,
            ' and setters call it whether or not the value changed.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub
        #End Region
    End Class
    
    '''<summary>
    '''There are no comments for Sensor in the schema.
    '''</summary>
    <EntitySetAttribute("Sensors"),  _
     EntityPropertyMappingAttribute("SensorName", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, true),  _
     DataServiceKeyAttribute("Key")>  _
    Public Class Sensor
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        #Region "Factory Method"
        
        '''<summary>
        '''Create a new Sensor object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateSensor(ByVal key As Short) As Sensor
            Dim newSensor As Sensor = New Sensor()
            ' CreateSensor sets only Key. Id, SensorName, Latitude, Longitude and Elevation stay
            ' Nothing.
            newSensor.Key = key
            Return newSensor
        End Function
        #End Region
        
        #Region "Primitive Properties"
        
        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Short
            Get
                Return Me._Key
            End Get
            Set
                ' Sensor.Key is a Short, like Measurement.SensorKey.
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        Private _Key As Short
        
        '''<summary>
        '''There are no comments for Property Id in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Nullable(Of Integer)
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        Private _Id As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property SensorName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SensorName() As String
            Get
                Return Me._SensorName
            End Get
            Set
                ' SensorName is mapped to the Atom entry's title and kept in content.
                ' Measurement.SensorName holds a name of its own, and setting one does not change
                ' the other.
                Me._SensorName = value
                Me.OnPropertyChanged("SensorName")
            End Set
        End Property
        Private _SensorName As String
        
        '''<summary>
        '''There are no comments for Property Latitude in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Latitude() As Nullable(Of Decimal)
            Get
                Return Me._Latitude
            End Get
            Set
                ' Latitude, Longitude and Elevation are nullable, and Nothing means no value was
                ' supplied, which differs from 0. No setter checks a range, so a Latitude of 95 is
                ' stored as given.
                Me._Latitude = value
                Me.OnPropertyChanged("Latitude")
            End Set
        End Property
        Private _Latitude As Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Longitude in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Longitude() As Nullable(Of Decimal)
            Get
                Return Me._Longitude
            End Get
            Set
                Me._Longitude = value
                Me.OnPropertyChanged("Longitude")
            End Set
        End Property
        Private _Longitude As Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Elevation in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Elevation() As Nullable(Of Decimal)
            Get
                Return Me._Elevation
            End Get
            Set
                Me._Elevation = value
                Me.OnPropertyChanged("Elevation")
            End Set
        End Property
        Private _Elevation As Nullable(Of Decimal)
        #End Region
        
        #Region "Navigation Properties"
        
        '''<summary>
        '''There are no comments for Measurements in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As DataServiceCollection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set
                Me._Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property
        ''' <summary>
        ''' Adding a Measurement to this collection does not set that measurement's Sensor or
        ''' SensorKey.
        ''' </summary>
        Private _Measurements As DataServiceCollection(Of Measurement) = New DataServiceCollection(Of Measurement)(Nothing, TrackingMode.None)
        
        '''<summary>
        '''There are no comments for NRTDailyAverages in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property NRTDailyAverages() As DataServiceCollection(Of NRTDailyAverage)
            Get
                Return Me._NRTDailyAverages
            End Get
            Set
                Me._NRTDailyAverages = value
                Me.OnPropertyChanged("NRTDailyAverages")
            End Set
        End Property
        Private _NRTDailyAverages As DataServiceCollection(Of NRTDailyAverage) = New DataServiceCollection(Of NRTDailyAverage)(Nothing, TrackingMode.None)
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        '''<summary>
        '''This event is raised when the value of the property is changed
        '''</summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''The value of the property is changed
        '''</summary>
        '''<param name="property">property name</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Same rule as in the other classes: handlers run only when attached, and an unchanged
            ' value still notifies.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub
        #End Region
    End Class
End Namespace
