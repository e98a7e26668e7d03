Option Strict Off
Option Explicit On

Imports System.Collections.ObjectModel

Namespace WaterQuantity
'''<summary>
'''There are no comments for Parameter in the schema.
'''</summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
Public Class Parameter
    
    '''<summary>
    '''Create a new Parameter object.
    '''</summary>
    '''<param name="key">Initial value of Key.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateParameter(key As Short) As Parameter
        ' Only Key is set here. Id, Name, ShortName, Units, Description, MinValue and MaxValue
        ' stay Nothing until assigned, and Measurements and NRTDailyAverages start as empty
        ' collections. Under Option Strict Off an Integer argument narrows to Short implicitly, so
        ' a value outside -32768 to 32767 fails at run time rather than at compile time.
        Dim newParameter As Parameter = New Parameter()
        newParameter.Key = key
        Return newParameter
    End Function
    
    ''' <summary>
    ''' Key is the property named in DataServiceKeyAttribute, so the client tells Parameter entities
    ''' apart by this Short alone. Two objects with the same Key stand for the same entity even if
    ''' every other field differs.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Key As Short
    
    '''<summary>
    '''There are no comments for Property Key in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Key() As Short
        Get
            Return Me._Key
        End Get
        Set
            Me._Key = value
        End Set
    End Property
    
    ''' <summary>
    ''' Id is not part of the entity key and may be Nothing. Two Parameters with equal Id but
    ''' different Key are still different entities to the client.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Id As Integer?
    
    '''<summary>
    '''There are no comments for Property Id in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Id() As Integer?
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As String
    
    '''<summary>
    '''There are no comments for Property Name in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ShortName As String
    
    '''<summary>
    '''There are no comments for Property ShortName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ShortName() As String
        Get
            Return Me._ShortName
        End Get
        Set
            Me._ShortName = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Units As String
    
    '''<summary>
    '''There are no comments for Property Units in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Units() As String
        Get
            Return Me._Units
        End Get
        Set
            Me._Units = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Description As String
    
    '''<summary>
    '''There are no comments for Property Description in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set
            Me._Description = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing means no lower limit was supplied, which differs from a limit of 0. The setter
    ''' stores any value, and nothing in these classes checks that MinValue is at most MaxValue.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _MinValue As Decimal?
    
    '''<summary>
    '''There are no comments for Property MinValue in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property MinValue() As Decimal?
        Get
            Return Me._MinValue
        End Get
        Set
            Me._MinValue = value
        End Set
    End Property
    
    ''' <summary>
    ''' The limit is not applied to anything here. With MinValue 0 and MaxValue 10, an
    ''' NRTDailyAverage whose Value is 12.5 is still stored unchanged.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _MaxValue As Decimal?
    
    '''<summary>
    '''There are no comments for Property MaxValue in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property MaxValue() As Decimal?
        Get
            Return Me._MaxValue
        End Get
        Set
            Me._MaxValue = value
        End Set
    End Property
    
    ''' <summary>
    ''' The field is created with the object, so Measurements is never Nothing, and code can add to
    ''' it right after CreateParameter without a null check.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Measurements As Collection(Of Measurement) = New Collection(Of Measurement)()
    
    '''<summary>
    '''There are no comments for Property Measurements in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Measurements() As Collection(Of Measurement)
        Get
            ' The getter returns the stored instance itself, so items added or removed through it
            ' change this object. Collection(Of T) raises no change notifications.
            Return Me._Measurements
        End Get
        Set
            ' Assigning Nothing is ignored and the previous collection stays in place. To empty
            ' the list, call Clear or assign a new empty collection.
            If (Not (value) Is Nothing) Then
                Me._Measurements = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This collection is initialised at construction for the same reason as Measurements, so it is
    ''' never Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _NRTDailyAverages As Collection(Of NRTDailyAverage) = New Collection(Of NRTDailyAverage)()
    
    '''<summary>
    '''There are no comments for Property NRTDailyAverages in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property NRTDailyAverages() As Collection(Of NRTDailyAverage)
        Get
            Return Me._NRTDailyAverages
        End Get
        Set
            ' As with Measurements, assigning Nothing leaves the current collection unchanged.
            If (Not (value) Is Nothing) Then
                Me._NRTDailyAverages = value
            End If
        End Set
    End Property
End Class

'''<summary>
'''There are no comments for SamplingInterval in the schema.
'''</summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
Public Class SamplingInterval
    
    '''<summary>
    '''Create a new SamplingInterval object.
    '''</summary>
    '''<param name="key">Initial value of Key.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateSamplingInterval(key As Short) As SamplingInterval
        ' Only Key is set. Id, Name and Description stay Nothing, and both collections start
        ' empty. Key takes a Short, with the same run-time narrowing under Option Strict Off as
        ' the other factories.
        Dim newSamplingInterval As SamplingInterval = New SamplingInterval()
        newSamplingInterval.Key = key
        Return newSamplingInterval
    End Function
    
    ''' <summary>
    ''' Key is the sole entity key for SamplingInterval, and NRTDailyAverage.SamplingIntervalKey
    ''' holds the same Short value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Key As Short
    
    '''<summary>
    '''There are no comments for Property Key in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Key() As Short
        Get
            Return Me._Key
        End Get
        Set
            Me._Key = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Id As Integer?
    
    '''<summary>
    '''There are no comments for Property Id in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Id() As Integer?
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As String
    
    '''<summary>
    '''There are no comments for Property Name in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Description As String
    
    '''<summary>
    '''There are no comments for Property Description in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set
            Me._Description = value
        End Set
    End Property
    
    ''' <summary>
    ''' The collection is initialised at construction, so it is never Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Measurements As Collection(Of Measurement) = New Collection(Of Measurement)()
    
    '''<summary>
    '''There are no comments for Property Measurements in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Measurements() As Collection(Of Measurement)
        Get
            Return Me._Measurements
        End Get
        Set
            ' Assigning Nothing is ignored and the previous collection stays in place.
            If (Not (value) Is Nothing) Then
                Me._Measurements = value
            End If
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _NRTDailyAverages As Collection(Of NRTDailyAverage) = New Collection(Of NRTDailyAverage)()
    
    '''<summary>
    '''There are no comments for Property NRTDailyAverages in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property NRTDailyAverages() As Collection(Of NRTDailyAverage)
        Get
            Return Me._NRTDailyAverages
        End Get
        Set
            ' Assigning Nothing is ignored and the previous collection stays in place.
            If (Not (value) Is Nothing) Then
                Me._NRTDailyAverages = value
            End If
        End Set
    End Property
End Class

'''<summary>
'''There are no comments for Sensor in the schema.
'''</summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
Public Class Sensor
    
    '''<summary>
    '''Create a new Sensor object.
    '''</summary>
    '''<param name="key">Initial value of Key.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateSensor(key As Short) As Sensor
        ' Only Key is set. SensorName, the coordinates, Elevation and Id stay Nothing, and both
        ' collections start empty.
        Dim newSensor As Sensor = New Sensor()
        newSensor.Key = key
        Return newSensor
    End Function
    
    ''' <summary>
    ''' Key is the sole entity key for Sensor, and NRTDailyAverage.SensorKey holds the same Short
    ''' value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Key As Short
    
    '''<summary>
    '''There are no comments for Property Key in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Key() As Short
        Get
            Return Me._Key
        End Get
        Set
            Me._Key = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Id As Integer?
    
    '''<summary>
    '''There are no comments for Property Id in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Id() As Integer?
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SensorName As String
    
    '''<summary>
    '''There are no comments for Property SensorName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SensorName() As String
        Get
            Return Me._SensorName
        End Get
        Set
            Me._SensorName = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing means no coordinate was supplied, which differs from 0. Decimal keeps decimal digits
    ''' exactly, so 47.123456 reads back as 47.123456 with no binary rounding. No range check is
    ''' made here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Latitude As Decimal?
    
    '''<summary>
    '''There are no comments for Property Latitude in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Latitude() As Decimal?
        Get
            Return Me._Latitude
        End Get
        Set
            Me._Latitude = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Longitude As Decimal?
    
    '''<summary>
    '''There are no comments for Property Longitude in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Longitude() As Decimal?
        Get
            Return Me._Longitude
        End Get
        Set
            Me._Longitude = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing means no elevation was supplied, which differs from 0.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Elevation As Decimal?
    
    '''<summary>
    '''There are no comments for Property Elevation in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Elevation() As Decimal?
        Get
            Return Me._Elevation
        End Get
        Set
            Me._Elevation = value
        End Set
    End Property
    
    ''' <summary>
    ''' The collection is initialised at construction, so it is never Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Measurements As Collection(Of Measurement) = New Collection(Of Measurement)()
    
    '''<summary>
    '''There are no comments for Property Measurements in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Measurements() As Collection(Of Measurement)
        Get
            Return Me._Measurements
        End Get
        Set
            ' Assigning Nothing is ignored and the previous collection stays in place.
            If (Not (value) Is Nothing) Then
                Me._Measurements = value
            End If
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _NRTDailyAverages As Collection(Of NRTDailyAverage) = New Collection(Of NRTDailyAverage)()
    
    '''<summary>
    '''There are no comments for Property NRTDailyAverages in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property NRTDailyAverages() As Collection(Of NRTDailyAverage)
        Get
            Return Me._NRTDailyAverages
        End Get
        Set
            ' Assigning Nothing is ignored and the previous collection stays in place.
            If (Not (value) Is Nothing) Then
                Me._NRTDailyAverages = value
            End If
        End Set
    End Property
End Class

'''<summary>
'''There are no comments for Station in the schema.
'''</summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
Public Class Station
    
    '''<summary>
    '''Create a new Station object.
    '''</summary>
    '''<param name="key">Initial value of Key.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateStation(key As Short) As Station
        ' Only Key is set. All names, CatchmentArea, Number, the flags and both URLs stay Nothing,
        ' and both collections start empty.
        Dim newStation As Station = New Station()
        newStation.Key = key
        Return newStation
    End Function
    
    ''' <summary>
    ''' Key is the sole entity key for Station, and NRTDailyAverage.StationKey holds the same Short
    ''' value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Key As Short
    
    '''<summary>
    '''There are no comments for Property Key in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Key() As Short
        Get
            Return Me._Key
        End Get
        Set
            Me._Key = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Id As Integer?
    
    '''<summary>
    '''There are no comments for Property Id in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Id() As Integer?
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As String
    
    '''<summary>
    '''There are no comments for Property Name in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ShortName As String
    
    '''<summary>
    '''There are no comments for Property ShortName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ShortName() As String
        Get
            Return Me._ShortName
        End Get
        Set
            Me._ShortName = value
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing means no area was supplied, so code summing areas has to skip or handle Nothing
    ''' rather than treat it as 0.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CatchmentArea As Decimal?
    
    '''<summary>
    '''There are no comments for Property CatchmentArea in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property CatchmentArea() As Decimal?
        Get
            Return Me._CatchmentArea
        End Get
        Set
            Me._CatchmentArea = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name2 As String
    
    '''<summary>
    '''There are no comments for Property Name2 in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Name2() As String
        Get
            Return Me._Name2
        End Get
        Set
            Me._Name2 = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ShortName2 As String
    
    '''<summary>
    '''There are no comments for Property ShortName2 in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ShortName2() As String
        Get
            Return Me._ShortName2
        End Get
        Set
            Me._ShortName2 = value
        End Set
    End Property
    
    ''' <summary>
    ''' Number is a String, so leading zeros and letters are kept. "0042" and "42" are different
    ''' values here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Number As String
    
    '''<summary>
    '''There are no comments for Property Number in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Number() As String
        Get
            Return Me._Number
        End Get
        Set
            Me._Number = value
        End Set
    End Property
    
    ''' <summary>
    ''' HasFlow has three states: True, False, and Nothing when the value was not supplied. Testing
    ''' it with If needs care, because Nothing is neither True nor False.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _HasFlow As Boolean?
    
    '''<summary>
    '''There are no comments for Property HasFlow in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property HasFlow() As Boolean?
        Get
            Return Me._HasFlow
        End Get
        Set
            Me._HasFlow = value
        End Set
    End Property
    
    ''' <summary>
    ''' HasLevel also has three states, and Nothing is distinct from False.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _HasLevel As Boolean?
    
    '''<summary>
    '''There are no comments for Property HasLevel in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property HasLevel() As Boolean?
        Get
            Return Me._HasLevel
        End Get
        Set
            Me._HasLevel = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _OperatorAbbreviation As String
    
    '''<summary>
    '''There are no comments for Property OperatorAbbreviation in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property OperatorAbbreviation() As String
        Get
            Return Me._OperatorAbbreviation
        End Get
        Set
            Me._OperatorAbbreviation = value
        End Set
    End Property
    
    ''' <summary>
    ''' The URL is stored exactly as given and is not parsed or checked by this class.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CurrentReadingsURL As String
    
    '''<summary>
    '''There are no comments for Property CurrentReadingsURL in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property CurrentReadingsURL() As String
        Get
            Return Me._CurrentReadingsURL
        End Get
        Set
            Me._CurrentReadingsURL = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _HistoricReadingsURL As String
    
    '''<summary>
    '''There are no comments for Property HistoricReadingsURL in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property HistoricReadingsURL() As String
        Get
            Return Me._HistoricReadingsURL
        End Get
        Set
            Me._HistoricReadingsURL = value
        End Set
    End Property
    
    ''' <summary>
    ''' The collection is initialised at construction, so it is never Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Measurements As Collection(Of Measurement) = New Collection(Of Measurement)()
    
    '''<summary>
    '''There are no comments for Property Measurements in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Measurements() As Collection(Of Measurement)
        Get
            Return Me._Measurements
        End Get
        Set
            ' Assigning Nothing is ignored and the previous collection stays in place.
            If (Not (value) Is Nothing) Then
                Me._Measurements = value
            End If
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _NRTDailyAverages As Collection(Of NRTDailyAverage) = New Collection(Of NRTDailyAverage)()
    
    '''<summary>
    '''There are no comments for Property NRTDailyAverages in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property NRTDailyAverages() As Collection(Of NRTDailyAverage)
        Get
            Return Me._NRTDailyAverages
        End Get
        Set
            ' Assigning Nothing is ignored and the previous collection stays in place.
            If (Not (value) Is Nothing) Then
                Me._NRTDailyAverages = value
            End If
        End Set
    End Property
End Class

'''<summary>
'''There are no comments for NRTDailyAverage in the schema.
'''</summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("StationKey", "SensorKey", "ParameterKey", "SamplingIntervalKey", "Date")>  _
Public Class NRTDailyAverage
    
    '''<summary>
    '''Create a new NRTDailyAverage object.
    '''</summary>
    '''<param name="stationKey">Initial value of StationKey.</param>
    '''<param name="sensorKey">Initial value of SensorKey.</param>
    '''<param name="parameterKey">Initial value of ParameterKey.</param>
    '''<param name="samplingIntervalKey">Initial value of SamplingIntervalKey.</param>
    '''<param name="date">Initial value of Date.</param>
    '''<param name="value">Initial value of Value.</param>
    '''<param name="parameterName">Initial value of ParameterName.</param>
    '''<param name="sensorName">Initial value of SensorName.</param>
    '''<param name="stationName">Initial value of StationName.</param>
    '''<param name="samplingIntervalName">Initial value of SamplingIntervalName.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateNRTDailyAverage(stationKey As Short, sensorKey As Short, parameterKey As Short, samplingIntervalKey As Short, [date] As DateTime, value As Decimal, parameterName As String, sensorName As String, stationName As String, samplingIntervalName As String) As NRTDailyAverage
        ' All five key fields, Value and the four names are set. Units and the navigation
        ' references Sensor, Station, SamplingInterval and Parameter stay Nothing until assigned.
        Dim newDailyAverage As NRTDailyAverage = New NRTDailyAverage()
        ' The five key fields are set together so the new object carries its full composite key.
        newDailyAverage.StationKey = stationKey
        newDailyAverage.SensorKey = sensorKey
        newDailyAverage.ParameterKey = parameterKey
        newDailyAverage.SamplingIntervalKey = samplingIntervalKey
        ' Date is a Visual Basic keyword, so both the parameter and the property name need
        ' brackets.
        newDailyAverage.Date = [date]
        newDailyAverage.Value = value
        newDailyAverage.ParameterName = parameterName
        newDailyAverage.SensorName = sensorName
        newDailyAverage.StationName = stationName
        newDailyAverage.SamplingIntervalName = samplingIntervalName
        Return newDailyAverage
    End Function
    
    ''' <summary>
    ''' The entity key is the combination of StationKey, SensorKey, ParameterKey,
    ''' SamplingIntervalKey and Date. Station 3, sensor 1, parameter 2 and interval 4 on two
    ''' different dates form two entities. The same five values always name one entity.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _StationKey As Short
    
    '''<summary>
    '''There are no comments for Property StationKey in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property StationKey() As Short
        Get
            Return Me._StationKey
        End Get
        Set
            Me._StationKey = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SensorKey As Short
    
    '''<summary>
    '''There are no comments for Property SensorKey in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SensorKey() As Short
        Get
            Return Me._SensorKey
        End Get
        Set
            Me._SensorKey = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ParameterKey As Short
    
    '''<summary>
    '''There are no comments for Property ParameterKey in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ParameterKey() As Short
        Get
            Return Me._ParameterKey
        End Get
        Set
            Me._ParameterKey = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SamplingIntervalKey As Short
    
    '''<summary>
    '''There are no comments for Property SamplingIntervalKey in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SamplingIntervalKey() As Short
        Get
            Return Me._SamplingIntervalKey
        End Get
        Set
            Me._SamplingIntervalKey = value
        End Set
    End Property
    
    ''' <summary>
    ''' Date is part of the key, so two values that differ only in time of day are different keys.
    ''' An unset Date is DateTime.MinValue.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Date As DateTime
    
    '''<summary>
    '''There are no comments for Property Date in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property [Date]() As DateTime
        Get
            Return Me._Date
        End Get
        Set
            Me._Date = value
        End Set
    End Property
    
    ''' <summary>
    ''' Value is a non-nullable Decimal and is 0 when not set, so a stored 0 cannot tell a missing
    ''' reading from a real zero.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Value As Decimal
    
    '''<summary>
    '''There are no comments for Property Value in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Value() As Decimal
        Get
            Return Me._Value
        End Get
        Set
            Me._Value = value
        End Set
    End Property
    
    ''' <summary>
    ''' ParameterName, SensorName, StationName and SamplingIntervalName are plain fields of this
    ''' object. Changing Station.Name does not change StationName here, and setting these names does
    ''' not touch the related entities.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ParameterName As String
    
    '''<summary>
    '''There are no comments for Property ParameterName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ParameterName() As String
        Get
            Return Me._ParameterName
        End Get
        Set
            Me._ParameterName = value
        End Set
    End Property
    
    ''' <summary>
    ''' Units is a separate field from Parameter.Units and is not set by CreateNRTDailyAverage. It
    ''' stays Nothing until assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Units As String
    
    '''<summary>
    '''There are no comments for Property Units in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Units() As String
        Get
            Return Me._Units
        End Get
        Set
            Me._Units = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SensorName As String
    
    '''<summary>
    '''There are no comments for Property SensorName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SensorName() As String
        Get
            Return Me._SensorName
        End Get
        Set
            Me._SensorName = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _StationName As String
    
    '''<summary>
    '''There are no comments for Property StationName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property StationName() As String
        Get
            Return Me._StationName
        End Get
        Set
            Me._StationName = value
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SamplingIntervalName As String
    
    '''<summary>
    '''There are no comments for Property SamplingIntervalName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SamplingIntervalName() As String
        Get
            Return Me._SamplingIntervalName
        End Get
        Set
            Me._SamplingIntervalName = value
        End Set
    End Property
    
    ''' <summary>
    ''' The navigation references are independent of the key fields. Setting Sensor does not change
    ''' SensorKey and setting SensorKey does not change Sensor, so when both are assigned, keep
    ''' SensorKey equal to Sensor.Key.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Sensor As Sensor
    
    '''<summary>
    '''There are no comments for Property Sensor in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Sensor() As Sensor
        Get
            Return Me._Sensor
        End Get
        Set
            Me._Sensor = value
        End Set
    End Property
    
    ''' <summary>
    ''' Station is likewise independent of StationKey, and it is Nothing unless assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Station As Station
    
    '''<summary>
    '''There are no comments for Property Station in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Station() As Station
        Get
            Return Me._Station
        End Get
        Set
            Me._Station = value
        End Set
    End Property
    
    ''' <summary>
    ''' SamplingInterval is independent of SamplingIntervalKey, and it is Nothing unless assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SamplingInterval As SamplingInterval
    
    '''<summary>
    '''There are no comments for Property SamplingInterval in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SamplingInterval() As SamplingInterval
        Get
            Return Me._SamplingInterval
        End Get
        Set
            Me._SamplingInterval = value
        End Set
    End Property
    
    ''' <summary>
    ''' Parameter is independent of ParameterKey, and it is Nothing unless assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Parameter As Parameter
    
    '''<summary>
    '''There are no comments for Property Parameter in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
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
