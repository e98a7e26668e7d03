Imports System.Data.Services.Common

Namespace WaterQuantity

    '''<summary>
    '''There are no comments for Station in the schema.
    '''</summary>
    <EntitySetAttribute("Stations")>
    <EntityPropertyMappingAttribute("Name", System.Data.Services.Common.SyndicationItemProperty.Summary, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True)>
    <EntityPropertyMappingAttribute("ShortName", System.Data.Services.Common.SyndicationItemProperty.Title, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True)>
    <DataServiceKeyAttribute("Key")>
    Public Class Station
        Implements System.ComponentModel.INotifyPropertyChanged

        '''<summary>
        '''Create a new Station object.
        '''</summary>
        '''<param name="key">Initial value of the Key property.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Shared Function CreateStation(ByVal key As Short) As Station
            ' Only Key is set, so the strings and nullable properties stay Nothing. Measurements
            ' and NRTDailyAverages already hold empty collections from their field initializers.
            Dim newStation As New Station()
            newStation.Key = key
            Return newStation
        End Function

        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Key() As Short
            Get
                Return Me._Key
            End Get
            Set(value As Short)
                Me._Key = value
                ' Every assignment raises PropertyChanged, even when the value is unchanged. The
                ' string must equal the property name exactly. If the property is renamed and the
                ' string is not, notifications go out under a name no listener knows.
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Key As Short

        '''<summary>
        '''There are no comments for Property Id in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Id() As System.Nullable(Of Integer)
            Get
                Return Me._Id
            End Get
            Set(value As System.Nullable(Of Integer))
                ' Id is a separate value from Key, which is the entity key. Because Id is
                ' nullable, a station with a Key may still have Id as Nothing.
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Id As System.Nullable(Of Integer)

        '''<summary>
        '''There are no comments for Property Name in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(value As String)
                ' Through the class mappings, Name also fills the feed entry summary and ShortName
                ' fills the title. Both are kept in the entry content as well.
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Name As String

        '''<summary>
        '''There are no comments for Property ShortName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set(value As String)
                Me._ShortName = value
                Me.OnPropertyChanged("ShortName")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _ShortName As String

        '''<summary>
        '''There are no comments for Property CatchmentArea in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property CatchmentArea() As System.Nullable(Of Decimal)
            Get
                Return Me._CatchmentArea
            End Get
            Set(value As System.Nullable(Of Decimal))
                ' Nothing means no area is recorded, which is not the same as zero.
                Me._CatchmentArea = value
                Me.OnPropertyChanged("CatchmentArea")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _CatchmentArea As System.Nullable(Of Decimal)

        '''<summary>
        '''There are no comments for Property Name2 in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Name2() As String
            Get
                Return Me._Name2
            End Get
            Set(value As String)
                ' Name2 and ShortName2 have no feed mapping, unlike Name and ShortName, so they
                ' travel only in the entry content.
                Me._Name2 = value
                Me.OnPropertyChanged("Name2")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Name2 As String

        '''<summary>
        '''There are no comments for Property ShortName2 in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property ShortName2() As String
            Get
                Return Me._ShortName2
            End Get
            Set(value As String)
                Me._ShortName2 = value
                Me.OnPropertyChanged("ShortName2")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _ShortName2 As String

        '''<summary>
        '''There are no comments for Property Number in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Number() As String
            Get
                Return Me._Number
            End Get
            Set(value As String)
                Me._Number = value
                Me.OnPropertyChanged("Number")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Number As String

        '''<summary>
        '''There are no comments for Property HasFlow in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property HasFlow() As System.Nullable(Of Boolean)
            Get
                Return Me._HasFlow
            End Get
            Set(value As System.Nullable(Of Boolean))
                ' Nothing means unknown, not False. In an If test VB treats Nothing as False, so
                ' check HasValue where the difference matters.
                Me._HasFlow = value
                Me.OnPropertyChanged("HasFlow")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _HasFlow As System.Nullable(Of Boolean)

        '''<summary>
        '''There are no comments for Property HasLevel in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property HasLevel() As System.Nullable(Of Boolean)
            Get
                Return Me._HasLevel
            End Get
            Set(value As System.Nullable(Of Boolean))
                ' HasLevel follows the same three-state rule as HasFlow.
                Me._HasLevel = value
                Me.OnPropertyChanged("HasLevel")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _HasLevel As System.Nullable(Of Boolean)

        '''<summary>
        '''There are no comments for Property OperatorAbbreviation in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property OperatorAbbreviation() As String
            Get
                Return Me._OperatorAbbreviation
            End Get
            Set(value As String)
                Me._OperatorAbbreviation = value
                Me.OnPropertyChanged("OperatorAbbreviation")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _OperatorAbbreviation As String

        '''<summary>
        '''There are no comments for Property CurrentReadingsURL in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property CurrentReadingsURL() As String
            Get
                Return Me._CurrentReadingsURL
            End Get
            Set(value As String)
                Me._CurrentReadingsURL = value
                Me.OnPropertyChanged("CurrentReadingsURL")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _CurrentReadingsURL As String

        '''<summary>
        '''There are no comments for Property HistoricReadingsURL in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property HistoricReadingsURL() As String
            Get
                Return Me._HistoricReadingsURL
            End Get
            Set(value As String)
                Me._HistoricReadingsURL = value
                Me.OnPropertyChanged("HistoricReadingsURL")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _HistoricReadingsURL As String

        '''<summary>
        '''There are no comments for Measurements in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Measurements() As System.Data.Services.Client.DataServiceCollection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set(value As System.Data.Services.Client.DataServiceCollection(Of Measurement))
                Me._Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property
        ''' <summary>
        ''' The collection is built with no context and TrackingMode.None, so items added to or
        ''' removed from it are not tracked and are not sent to the service. It starts empty rather
        ''' than Nothing. The setter accepts Nothing, so after a replacement it may be Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Measurements As System.Data.Services.Client.DataServiceCollection(Of Measurement) = New System.Data.Services.Client.DataServiceCollection(Of Measurement)(Nothing, System.Data.Services.Client.TrackingMode.None)

        '''<summary>
        '''There are no comments for NRTDailyAverages in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property NRTDailyAverages() As System.Data.Services.Client.DataServiceCollection(Of NRTDailyAverage)
            Get
                Return Me._NRTDailyAverages
            End Get
            Set(value As System.Data.Services.Client.DataServiceCollection(Of NRTDailyAverage))
                Me._NRTDailyAverages = value
                Me.OnPropertyChanged("NRTDailyAverages")
            End Set
        End Property
        ''' <summary>
        ''' This is set up the same way as Measurements: an empty, untracked collection until it is
        ''' replaced through the setter.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _NRTDailyAverages As System.Data.Services.Client.DataServiceCollection(Of NRTDailyAverage) = New System.Data.Services.Client.DataServiceCollection(Of NRTDailyAverage)(Nothing, System.Data.Services.Client.TrackingMode.None)

        '''<summary>
        '''Occurs when a PropertyValue is changed
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        '''<summary>
        '''Called by property setters to let the object know that it needs to send property change notifications.
        '''</summary>
        '''<param name="property">Property Name</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' The event args carry only the property name, not the old or new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
        End Sub

    End Class

    '''<summary>
    '''There are no comments for NRTDailyAverage in the schema.
    '''</summary>
    <EntitySetAttribute("NRTDailyAverages")>
    <EntityPropertyMappingAttribute("Date", System.Data.Services.Common.SyndicationItemProperty.Published, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True)>
    <EntityPropertyMappingAttribute("Value", System.Data.Services.Common.SyndicationItemProperty.Title, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True)>
    <EntityPropertyMappingAttribute("ParameterName", System.Data.Services.Common.SyndicationItemProperty.Summary, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True)>
    <DataServiceKeyAttribute(New String() {"StationKey", "SensorKey", "ParameterKey", "SamplingIntervalKey", "Date"})>
    Public Class NRTDailyAverage
        Implements System.ComponentModel.INotifyPropertyChanged

        '''<summary>
        '''Create a new NRTDailyAverage object.
        '''</summary>
        '''<param name="stationKey">Initial value of the StationKey property.</param>
        '''<param name="sensorKey">Initial value of the SensorKey property.</param>
        '''<param name="parameterKey">Initial value of the ParameterKey property.</param>
        '''<param name="samplingIntervalKey">Initial value of the SamplingIntervalKey property.</param>
        '''<param name="date">Initial value of the Date property.</param>
        '''<param name="value">Initial value of the Value property.</param>
        '''<param name="parameterName">Initial value of the ParameterName property.</param>
        '''<param name="sensorName">Initial value of the SensorName property.</param>
        '''<param name="stationName">Initial value of the StationName property.</param>
        '''<param name="samplingIntervalName">Initial value of the SamplingIntervalName property.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Shared Function CreateNRTDailyAverage(ByVal stationKey As Short, ByVal sensorKey As Short, ByVal parameterKey As Short, ByVal samplingIntervalKey As Short, ByVal [date] As Date, ByVal value As Decimal, ByVal parameterName As String, ByVal sensorName As String, ByVal stationName As String, ByVal samplingIntervalName As String) As NRTDailyAverage
            ' The factory sets the four key shorts, the Date key part, Value and every name
            ' string. Units is the only data property it leaves at Nothing, and the four
            ' navigation properties also stay Nothing. A fresh object has no PropertyChanged
            ' subscribers, so the events raised here reach nobody.
            Dim newAverage As New NRTDailyAverage()
            newAverage.StationKey = stationKey
            newAverage.SensorKey = sensorKey
            newAverage.ParameterKey = parameterKey
            newAverage.SamplingIntervalKey = samplingIntervalKey
            ' Date is the fifth part of the composite key, and its time of day counts. Two
            ' readings for the same station, sensor, parameter and interval, stamped 00:00 and
            ' 12:00 on one day, carry different keys.
            newAverage.Date = [date]
            newAverage.Value = value
            newAverage.ParameterName = parameterName
            newAverage.SensorName = sensorName
            newAverage.StationName = stationName
            newAverage.SamplingIntervalName = samplingIntervalName
            Return newAverage
        End Function

        '''<summary>
        '''There are no comments for Property StationKey in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property StationKey() As Short
            Get
                Return Me._StationKey
            End Get
            Set(value As Short)
                ' StationKey, SensorKey, ParameterKey, SamplingIntervalKey and Date together form
                ' the key. No single one of them identifies a reading.
                Me._StationKey = value
                Me.OnPropertyChanged("StationKey")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _StationKey As Short

        '''<summary>
        '''There are no comments for Property SensorKey in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property SensorKey() As Short
            Get
                Return Me._SensorKey
            End Get
            Set(value As Short)
                Me._SensorKey = value
                Me.OnPropertyChanged("SensorKey")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _SensorKey As Short

        '''<summary>
        '''There are no comments for Property ParameterKey in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property ParameterKey() As Short
            Get
                Return Me._ParameterKey
            End Get
            Set(value As Short)
                Me._ParameterKey = value
                Me.OnPropertyChanged("ParameterKey")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _ParameterKey As Short

        '''<summary>
        '''There are no comments for Property SamplingIntervalKey in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property SamplingIntervalKey() As Short
            Get
                Return Me._SamplingIntervalKey
            End Get
            Set(value As Short)
                Me._SamplingIntervalKey = value
                Me.OnPropertyChanged("SamplingIntervalKey")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _SamplingIntervalKey As Short

        '''<summary>
        '''There are no comments for Property Date in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property [Date]() As Date
            Get
                Return Me._Date
            End Get
            Set(value As Date)
                ' Besides being a key part, Date is written to the feed entry's published element
                ' by the class mapping. It is kept in the entry content as well.
                Me._Date = value
                Me.OnPropertyChanged("Date")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Date As Date

        '''<summary>
        '''There are no comments for Property Value in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set(value As Decimal)
                ' Value is a non-nullable Decimal, so an object built with New holds 0 until it is
                ' set. That default looks the same as a real zero reading. The class mapping also
                ' writes Value to the feed entry title.
                Me._Value = value
                Me.OnPropertyChanged("Value")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Value As Decimal

        '''<summary>
        '''There are no comments for Property ParameterName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set(value As String)
                ' ParameterName is mapped to the entry summary. It is the third feed mapping of
                ' this class, alongside Date and Value.
                Me._ParameterName = value
                Me.OnPropertyChanged("ParameterName")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _ParameterName As String

        '''<summary>
        '''There are no comments for Property Units in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Units() As String
            Get
                Return Me._Units
            End Get
            Set(value As String)
                ' CreateNRTDailyAverage never sets Units and the field has no initializer, so
                ' Units may be Nothing even on objects made by the factory.
                Me._Units = value
                Me.OnPropertyChanged("Units")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Units As String

        '''<summary>
        '''There are no comments for Property SensorName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property SensorName() As String
            Get
                Return Me._SensorName
            End Get
            Set(value As String)
                Me._SensorName = value
                Me.OnPropertyChanged("SensorName")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _SensorName As String

        '''<summary>
        '''There are no comments for Property StationName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set(value As String)
                Me._StationName = value
                Me.OnPropertyChanged("StationName")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _StationName As String

        '''<summary>
        '''There are no comments for Property SamplingIntervalName in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property SamplingIntervalName() As String
            Get
                Return Me._SamplingIntervalName
            End Get
            Set(value As String)
                Me._SamplingIntervalName = value
                Me.OnPropertyChanged("SamplingIntervalName")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _SamplingIntervalName As String

        '''<summary>
        '''There are no comments for Sensor in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Sensor() As Sensor
            Get
                Return Me._Sensor
            End Get
            Set(value As Sensor)
                ' As with Station, setting Sensor does not update SensorKey.
                Me._Sensor = value
                Me.OnPropertyChanged("Sensor")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Sensor As Sensor

        '''<summary>
        '''There are no comments for Station in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Station() As Station
            Get
                ' The client library leaves this reference Nothing unless the query expanded it or
                ' it was loaded separately. Check for Nothing before reading through it.
                Return Me._Station
            End Get
            Set(value As Station)
                ' Assigning Station only stores the reference and leaves StationKey unchanged. The
                ' caller must keep the key shorts and the navigation properties in step.
                Me._Station = value
                Me.OnPropertyChanged("Station")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Station As Station

        '''<summary>
        '''There are no comments for SamplingInterval in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property SamplingInterval() As SamplingInterval
            Get
                Return Me._SamplingInterval
            End Get
            Set(value As SamplingInterval)
                ' Setting SamplingInterval does not update SamplingIntervalKey.
                Me._SamplingInterval = value
                Me.OnPropertyChanged("SamplingInterval")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _SamplingInterval As SamplingInterval

        '''<summary>
        '''There are no comments for Parameter in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set(value As Parameter)
                ' Setting Parameter does not update ParameterKey.
                Me._Parameter = value
                Me.OnPropertyChanged("Parameter")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Parameter As Parameter

        '''<summary>
        '''Occurs when a PropertyValue is changed
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        '''<summary>
        '''Called by property setters to let the object know that it needs to send property change notifications.
        '''</summary>
        '''<param name="property">Property Name</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' RaiseEvent does nothing when no handler is attached, so setters may call this at any
            ' time. An override that skips the base call stops every listener from receiving
            ' changes.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
        End Sub

    End Class

End Namespace
