Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.CodeDom.Compiler
Imports System.Data.Services.Client

Namespace AirQualityV2
    
    '''<summary>
    '''Zones can be regions from which you wish to extract statistical results.
    '''</summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class Zone
        
        '''<summary>
        '''Primary Key: Zone Id
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        '''<summary>
        '''Zone Name
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String
        
        '''<summary>
        '''Description
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Description As String
        
        '''<summary>
        '''Minimum Value
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MinValue As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''Maximum Value
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MaxValue As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''Colour
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Color As String
        
        '''<summary>
        '''Zone Type (R: Region, C: Contour)
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Method As String
        
        '''<summary>
        '''Indicate which zone group this record falls within
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ZoneGroup As String
        
        '''<summary>
        '''Statistic Measurements recorded by Station
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationMeasurements As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)
        
        '''<summary>
        '''Statistic Measurements recorded by Community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CommunityMeasurements As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
        
        '''<summary>
        '''Create a new Zone object.
        '''</summary>
        '''<param name="ID">Initial value of Id.</param>
        '''<param name="name">Initial value of Name.</param>
        '''<param name="description">Initial value of Description.</param>
        '''<param name="method">Initial value of Method.</param>
        '''<param name="zoneGroup">Initial value of ZoneGroup.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateZone(ID As Integer, name As String, description As String, method As String, zoneGroup As String) As Zone
            
            ' Only the required properties are set here. MinValue, MaxValue and Color stay
            ' Nothing, and both measurement collections start empty, not Nothing.
            Dim newZone As Zone = New Zone
            newZone.Id = ID
            newZone.Name = name
            newZone.Description = description
            newZone.Method = method
            newZone.ZoneGroup = zoneGroup
            Return newZone
        End Function
        
        '''<summary>
        '''Primary Key: Zone Id
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                ' No setter on these classes notifies the context, so after editing a tracked
                ' object call UpdateObject on the DataServiceContext before SaveChanges, or the
                ' edit is not sent.
                Me._Id = value
            End Set
        End Property
        
        '''<summary>
        '''Zone Name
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
        
        '''<summary>
        '''Description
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
        
        '''<summary>
        '''Minimum Value
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MinValue() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._MinValue
            End Get
            Set
                ' Set independently of MaxValue, so a zone may carry either bound alone. Nothing
                ' means no bound was supplied.
                Me._MinValue = value
            End Set
        End Property
        
        '''<summary>
        '''Maximum Value
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MaxValue() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._MaxValue
            End Get
            Set
                Me._MaxValue = value
            End Set
        End Property
        
        '''<summary>
        '''Colour
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Color() As String
            Get
                Return Me._Color
            End Get
            Set
                Me._Color = value
            End Set
        End Property
        
        '''<summary>
        '''Zone Type (R: Region, C: Contour)
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Method() As String
            Get
                Return Me._Method
            End Get
            Set
                ' Any string is accepted; the R and C codes named in the summary are not checked
                ' here.
                Me._Method = value
            End Set
        End Property
        
        '''<summary>
        '''Indicate which zone group this record falls within
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ZoneGroup() As String
            Get
                Return Me._ZoneGroup
            End Get
            Set
                Me._ZoneGroup = value
            End Set
        End Property
        
        '''<summary>
        '''Statistic Measurements recorded by Station
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationMeasurements() As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)
            Get
                ' These entity classes raise no change notifications, and Collection(Of T) is not
                ' observed by the DataServiceContext. Adding or removing items here is not sent to
                ' the service on its own; use AddLink or DeleteLink on the context to record the
                ' relationship change.
                Return Me._StationMeasurements
            End Get
            Set
                ' Assigning Nothing is ignored and the current collection is kept, so this getter
                ' never returns Nothing and callers can iterate without a null check. To empty the
                ' list, clear it rather than assigning Nothing.
                If (Not (value) Is Nothing) Then
                    Me._StationMeasurements = value
                End If
            End Set
        End Property
        
        '''<summary>
        '''Statistic Measurements recorded by Community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CommunityMeasurements() As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
            Get
                Return Me._CommunityMeasurements
            End Get
            Set
                ' As with StationMeasurements, a Nothing assignment leaves the existing collection
                ' in place.
                If (Not (value) Is Nothing) Then
                    Me._CommunityMeasurements = value
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Location names for reporting.
    '''</summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class Community
        
        '''<summary>
        '''Primary Key: Community Id
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        '''<summary>
        '''Community Name
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String
        
        '''<summary>
        '''Phonetic Name
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PhoneticName As String
        
        '''<summary>
        '''Latitude
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Latitude As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''Longitude
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Longitude As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''CGNDB Id
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CgndbId As String
        
        '''<summary>
        '''AQHICommunity ID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AQHIEnabled As String
        
        '''<summary>
        '''Text to present when AQHI or forecast is not available
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AQHIDisabledText As String
        
        '''<summary>
        '''Forecast ID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ForecastEnabled As String
        
        '''<summary>
        '''Statistic Measurements recorded by Community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CommunityMeasurements As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
        
        '''<summary>
        '''AQHI information by community name and date
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CommunityAQHI As CommunityAQHI
        
        '''<summary>
        '''Create a new Community object.
        '''</summary>
        '''<param name="ID">Initial value of Id.</param>
        '''<param name="name">Initial value of Name.</param>
        '''<param name="phoneticName">Initial value of PhoneticName.</param>
        '''<param name="cgndbId">Initial value of CgndbId.</param>
        '''<param name="aQHIEnabled">Initial value of AQHIEnabled.</param>
        '''<param name="forecastEnabled">Initial value of ForecastEnabled.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateCommunity(ID As Integer, name As String, phoneticName As String, cgndbId As String, aQHIEnabled As String, forecastEnabled As String) As Community
            
            ' Latitude, Longitude, AQHIDisabledText and CommunityAQHI stay Nothing, and
            ' CommunityMeasurements starts empty. AQHIEnabled and ForecastEnabled are strings and
            ' are stored as passed, with no conversion.
            Dim newCommunity As Community = New Community
            newCommunity.Id = ID
            newCommunity.Name = name
            newCommunity.PhoneticName = phoneticName
            newCommunity.CgndbId = cgndbId
            newCommunity.AQHIEnabled = aQHIEnabled
            newCommunity.ForecastEnabled = forecastEnabled
            Return newCommunity
        End Function
        
        '''<summary>
        '''Primary Key: Community Id
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        '''<summary>
        '''Community Name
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
        
        '''<summary>
        '''Phonetic Name
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PhoneticName() As String
            Get
                Return Me._PhoneticName
            End Get
            Set
                Me._PhoneticName = value
            End Set
        End Property
        
        '''<summary>
        '''Latitude
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Latitude() As Global.System.Nullable(Of Decimal)
            Get
                ' Latitude and Longitude are separate nullable values, so one may be present
                ' without the other. Check both before using a position.
                Return Me._Latitude
            End Get
            Set
                Me._Latitude = value
            End Set
        End Property
        
        '''<summary>
        '''Longitude
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Longitude() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Longitude
            End Get
            Set
                Me._Longitude = value
            End Set
        End Property
        
        '''<summary>
        '''CGNDB Id
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CgndbId() As String
            Get
                Return Me._CgndbId
            End Get
            Set
                Me._CgndbId = value
            End Set
        End Property
        
        '''<summary>
        '''AQHICommunity ID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AQHIEnabled() As String
            Get
                Return Me._AQHIEnabled
            End Get
            Set
                ' Stored as text, not Boolean, and passed through without conversion.
                Me._AQHIEnabled = value
            End Set
        End Property
        
        '''<summary>
        '''Text to present when AQHI or forecast is not available
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AQHIDisabledText() As String
            Get
                Return Me._AQHIDisabledText
            End Get
            Set
                Me._AQHIDisabledText = value
            End Set
        End Property
        
        '''<summary>
        '''Forecast ID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ForecastEnabled() As String
            Get
                Return Me._ForecastEnabled
            End Get
            Set
                Me._ForecastEnabled = value
            End Set
        End Property
        
        '''<summary>
        '''Statistic Measurements recorded by Community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CommunityMeasurements() As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
            Get
                Return Me._CommunityMeasurements
            End Get
            Set
                ' A Nothing assignment is ignored, so this collection is never Nothing. A
                ' measurement may also appear in the Zone and Date collections.
                If (Not (value) Is Nothing) Then
                    Me._CommunityMeasurements = value
                End If
            End Set
        End Property
        
        '''<summary>
        '''AQHI information by community name and date
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CommunityAQHI() As CommunityAQHI
            Get
                ' This field and CommunityAQHI.Community are separate. Setting one leaves the
                ' other unchanged, so both must be set to link the pair in both directions.
                Return Me._CommunityAQHI
            End Get
            Set
                Me._CommunityAQHI = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a label with a colour string. DataServiceKey names Id as the entity key, and the
    ''' client context tracks instances by this value, so it must match the key the service uses.
    ''' </summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class ObjectiveColor
        
        '''<summary>
        '''Primary Key: ID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        '''<summary>
        '''Label
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Label As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Color As String
        
        '''<summary>
        '''Create a new ObjectiveColor object.
        '''</summary>
        '''<param name="ID">Initial value of Id.</param>
        '''<param name="label">Initial value of Label.</param>
        '''<param name="color">Initial value of Color.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateObjectiveColor(ID As Integer, label As String, color As String) As ObjectiveColor
            
            ' Every property of ObjectiveColor is set here, so a created object has no unset
            ' fields.
            Dim newObjectiveColor As ObjectiveColor = New ObjectiveColor
            newObjectiveColor.Id = ID
            newObjectiveColor.Label = label
            newObjectiveColor.Color = color
            Return newObjectiveColor
        End Function
        
        '''<summary>
        '''Primary Key: ID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        '''<summary>
        '''Label
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Label() As String
            Get
                Return Me._Label
            End Get
            Set
                Me._Label = value
            End Set
        End Property
        
        ''' <summary>
        ''' The colour is stored as the text the service sends; no parsing into a colour type
        ''' happens here.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Color() As String
            Get
                Return Me._Color
            End Get
            Set
                Me._Color = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One measured value for a community, linked to a parameter, a determining parameter, a
    ''' community, a zone, a date and a time. Under the client's default merge option, a later query
    ''' that returns an Id the context already tracks does not overwrite the values held in that
    ''' instance.
    ''' </summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class CommunityMeasurement
        
        '''<summary>
        '''Primary key: MeasurementID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        '''<summary>
        '''Attribute which describes the name of the community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CommunityName As String
        
        '''<summary>
        '''Attribute which indicates  which parameter is being sampled
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ParameterName As String
        
        '''<summary>
        '''Attribute which is displayed upon selecting status.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DeterminantParameterName As String
        
        '''<summary>
        '''Attribute which is used to describes the date on which a sample was taken
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReadingDate As Global.System.Nullable(Of Date)
        
        '''<summary>
        '''Attribute which is used to describes the value of sample at the time of recording
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Value As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''Attribute which describes the communities according to high, moderate, low, no risk
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AQHIStatus As String
        
        '''<summary>
        '''Attribute which indicates health risk of a community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _HealthRisk As String
        
        '''<summary>
        '''General population message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _GeneralPopulationMessage As String
        
        '''<summary>
        '''At Risk message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AtRiskMessage As String
        
        '''<summary>
        '''Odour message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _OdourMessage As String
        
        ''' <summary>
        ''' Backing fields for navigation references. Each stays Nothing until the query expands it
        ''' or the context loads it, even when the matching name string is filled.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameter As Parameter
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DeterminedByParameter As Parameter
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Community As Community
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Zone As Zone
        
        '''<summary>
        '''Date
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Date As [Date]
        
        '''<summary>
        '''Time
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Time As Time
        
        '''<summary>
        '''Create a new CommunityMeasurement object.
        '''</summary>
        '''<param name="ID">Initial value of Id.</param>
        '''<param name="communityName">Initial value of CommunityName.</param>
        '''<param name="parameterName">Initial value of ParameterName.</param>
        '''<param name="healthRisk">Initial value of HealthRisk.</param>
        '''<param name="generalPopulationMessage">Initial value of GeneralPopulationMessage.</param>
        '''<param name="atRiskMessage">Initial value of AtRiskMessage.</param>
        '''<param name="odourMessage">Initial value of OdourMessage.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateCommunityMeasurement(ID As Integer, communityName As String, parameterName As String, healthRisk As String, generalPopulationMessage As String, atRiskMessage As String, odourMessage As String) As CommunityMeasurement
            
            ' DeterminantParameterName, ReadingDate, Value and AQHIStatus stay Nothing, as do all
            ' six references.
            Dim newCommunityMeasurement As CommunityMeasurement = New CommunityMeasurement
            newCommunityMeasurement.Id = ID
            newCommunityMeasurement.CommunityName = communityName
            newCommunityMeasurement.ParameterName = parameterName
            newCommunityMeasurement.HealthRisk = healthRisk
            newCommunityMeasurement.GeneralPopulationMessage = generalPopulationMessage
            newCommunityMeasurement.AtRiskMessage = atRiskMessage
            newCommunityMeasurement.OdourMessage = odourMessage
            Return newCommunityMeasurement
        End Function
        
        '''<summary>
        '''Primary key: MeasurementID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the name of the community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CommunityName() As String
            Get
                Return Me._CommunityName
            End Get
            Set
                Me._CommunityName = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which indicates  which parameter is being sampled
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
        
        '''<summary>
        '''Attribute which is displayed upon selecting status.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DeterminantParameterName() As String
            Get
                Return Me._DeterminantParameterName
            End Get
            Set
                Me._DeterminantParameterName = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which is used to describes the date on which a sample was taken
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReadingDate() As Global.System.Nullable(Of Date)
            Get
                ' Date here is the language keyword for System.DateTime, not the [Date] entity
                ' class declared in this namespace. Nothing means no reading date was supplied.
                Return Me._ReadingDate
            End Get
            Set
                Me._ReadingDate = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which is used to describes the value of sample at the time of recording
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Value() As Global.System.Nullable(Of Decimal)
            Get
                ' Nothing means no value was recorded, which is distinct from a reading of zero.
                Return Me._Value
            End Get
            Set
                Me._Value = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the communities according to high, moderate, low, no risk
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AQHIStatus() As String
            Get
                Return Me._AQHIStatus
            End Get
            Set
                Me._AQHIStatus = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which indicates health risk of a community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property HealthRisk() As String
            Get
                Return Me._HealthRisk
            End Get
            Set
                Me._HealthRisk = value
            End Set
        End Property
        
        '''<summary>
        '''General population message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property GeneralPopulationMessage() As String
            Get
                Return Me._GeneralPopulationMessage
            End Get
            Set
                Me._GeneralPopulationMessage = value
            End Set
        End Property
        
        '''<summary>
        '''At Risk message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AtRiskMessage() As String
            Get
                Return Me._AtRiskMessage
            End Get
            Set
                Me._AtRiskMessage = value
            End Set
        End Property
        
        '''<summary>
        '''Odour message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property OdourMessage() As String
            Get
                Return Me._OdourMessage
            End Get
            Set
                Me._OdourMessage = value
            End Set
        End Property
        
        ''' <summary>
        ''' Link to the sampled parameter, held apart from the ParameterName string. Setting one
        ''' leaves the other unchanged.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set
                Me._Parameter = value
            End Set
        End Property
        
        ''' <summary>
        ''' This link is separate from Parameter and may point at the same Parameter or a different
        ''' one. DeterminantParameterName is a plain string, and nothing here keeps it in step with
        ''' this link.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DeterminedByParameter() As Parameter
            Get
                Return Me._DeterminedByParameter
            End Get
            Set
                Me._DeterminedByParameter = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set independently of CommunityName. Adding this measurement to
        ''' Community.CommunityMeasurements does not set this property, and setting this property
        ''' does not add it there.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Community() As Community
            Get
                Return Me._Community
            End Get
            Set
                Me._Community = value
            End Set
        End Property
        
        ''' <summary>
        ''' Adding this measurement to Zone.CommunityMeasurements does not set this reference, and
        ''' setting this reference does not add the measurement to that collection.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Zone() As Zone
            Get
                Return Me._Zone
            End Get
            Set
                Me._Zone = value
            End Set
        End Property
        
        '''<summary>
        '''Date
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property [Date]() As [Date]
            Get
                ' This is the [Date] entity link, which is separate from the ReadingDate DateTime
                ' on the same object; the two are set independently.
                Return Me._Date
            End Get
            Set
                Me._Date = value
            End Set
        End Property
        
        '''<summary>
        '''Time
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Time() As Time
            Get
                Return Me._Time
            End Get
            Set
                Me._Time = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AQHI reading, forecasts and health messages for one community. The AQHI value and all
    ''' forecast fields are strings, so a missing reading arrives as Nothing or as text, never as a
    ''' number.
    ''' </summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class CommunityAQHI
        
        '''<summary>
        '''Primary Key: Community Id
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        '''<summary>
        '''Community Name
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CommunityName As String
        
        '''<summary>
        '''Reading Date
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReadingDate As String
        
        '''<summary>
        '''AQHI
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AQHI As String
        
        '''<summary>
        '''AQHI Disabled Text
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AQHIDisabledText As String
        
        '''<summary>
        '''Forecast Today
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ForecastToday As String
        
        '''<summary>
        '''Forecast Tonight
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ForecastTonight As String
        
        '''<summary>
        '''Forecast Tomorrow
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ForecastTomorrow As String
        
        '''<summary>
        '''Forecast Disabled Text
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ForecastDisabledText As String
        
        '''<summary>
        '''Health risk level
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _HealthRisk As String
        
        '''<summary>
        '''General population message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _GeneralPopulationMessage As String
        
        '''<summary>
        '''At Risk message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AtRiskMessage As String
        
        '''<summary>
        '''Odour message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _OdourMessage As String
        
        '''<summary>
        '''Community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Community As Community
        
        '''<summary>
        '''Create a new CommunityAQHI object.
        '''</summary>
        '''<param name="ID">Initial value of Id.</param>
        '''<param name="communityName">Initial value of CommunityName.</param>
        '''<param name="healthRisk">Initial value of HealthRisk.</param>
        '''<param name="generalPopulationMessage">Initial value of GeneralPopulationMessage.</param>
        '''<param name="atRiskMessage">Initial value of AtRiskMessage.</param>
        '''<param name="odourMessage">Initial value of OdourMessage.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateCommunityAQHI(ID As Integer, communityName As String, healthRisk As String, generalPopulationMessage As String, atRiskMessage As String, odourMessage As String) As CommunityAQHI
            
            ' ReadingDate, AQHI, both disabled texts, all three forecasts and Community stay
            ' Nothing.
            Dim newCommunityAQHI As CommunityAQHI = New CommunityAQHI
            newCommunityAQHI.Id = ID
            newCommunityAQHI.CommunityName = communityName
            newCommunityAQHI.HealthRisk = healthRisk
            newCommunityAQHI.GeneralPopulationMessage = generalPopulationMessage
            newCommunityAQHI.AtRiskMessage = atRiskMessage
            newCommunityAQHI.OdourMessage = odourMessage
            Return newCommunityAQHI
        End Function
        
        '''<summary>
        '''Primary Key: Community Id
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        '''<summary>
        '''Community Name
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CommunityName() As String
            Get
                Return Me._CommunityName
            End Get
            Set
                Me._CommunityName = value
            End Set
        End Property
        
        '''<summary>
        '''Reading Date
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReadingDate() As String
            Get
                ' ReadingDate is text in this type, unlike the DateTime in CommunityMeasurement.
                ' Comparing or sorting it works character by character, so parse it before
                ' treating it as a date.
                Return Me._ReadingDate
            End Get
            Set
                Me._ReadingDate = value
            End Set
        End Property
        
        '''<summary>
        '''AQHI
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AQHI() As String
            Get
                Return Me._AQHI
            End Get
            Set
                Me._AQHI = value
            End Set
        End Property
        
        '''<summary>
        '''AQHI Disabled Text
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AQHIDisabledText() As String
            Get
                Return Me._AQHIDisabledText
            End Get
            Set
                Me._AQHIDisabledText = value
            End Set
        End Property
        
        '''<summary>
        '''Forecast Today
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ForecastToday() As String
            Get
                Return Me._ForecastToday
            End Get
            Set
                Me._ForecastToday = value
            End Set
        End Property
        
        '''<summary>
        '''Forecast Tonight
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ForecastTonight() As String
            Get
                Return Me._ForecastTonight
            End Get
            Set
                Me._ForecastTonight = value
            End Set
        End Property
        
        '''<summary>
        '''Forecast Tomorrow
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ForecastTomorrow() As String
            Get
                Return Me._ForecastTomorrow
            End Get
            Set
                Me._ForecastTomorrow = value
            End Set
        End Property
        
        '''<summary>
        '''Forecast Disabled Text
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ForecastDisabledText() As String
            Get
                Return Me._ForecastDisabledText
            End Get
            Set
                Me._ForecastDisabledText = value
            End Set
        End Property
        
        '''<summary>
        '''Health risk level
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property HealthRisk() As String
            Get
                Return Me._HealthRisk
            End Get
            Set
                Me._HealthRisk = value
            End Set
        End Property
        
        '''<summary>
        '''General population message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property GeneralPopulationMessage() As String
            Get
                Return Me._GeneralPopulationMessage
            End Get
            Set
                Me._GeneralPopulationMessage = value
            End Set
        End Property
        
        '''<summary>
        '''At Risk message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AtRiskMessage() As String
            Get
                Return Me._AtRiskMessage
            End Get
            Set
                Me._AtRiskMessage = value
            End Set
        End Property
        
        '''<summary>
        '''Odour message
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property OdourMessage() As String
            Get
                Return Me._OdourMessage
            End Get
            Set
                Me._OdourMessage = value
            End Set
        End Property
        
        '''<summary>
        '''Community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Community() As Community
            Get
                ' Setting this does not update Community.CommunityAQHI on the other object.
                Return Me._Community
            End Get
            Set
                Me._Community = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Calendar entry keyed by Id, with its parts held as separate text and number fields. The
    ''' brackets are needed wherever this class is named, because unbracketed Date is the keyword
    ''' for System.DateTime.
    ''' </summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class [Date]
        
        '''<summary>
        '''Primary key: DateID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        '''<summary>
        '''Attribute which describes the full date of the sample date
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FullDate As Global.System.DateTime
        
        '''<summary>
        '''Attribute which describes the year. Eg. 2013
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Year As String
        
        '''<summary>
        '''Attribute which describes the name of the year. Eg. 2013
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _YearName As String
        
        '''<summary>
        '''Attribute which describes the month number of the year. Eg. 01
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Month As Global.System.Nullable(Of Integer)
        
        '''<summary>
        '''Attribute which describes the month name of the year. Eg. December
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthName As String
        
        '''<summary>
        '''Attribute which describes the month abbreviation of the year. Eg. Dec
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthAbbreviation As String
        
        '''<summary>
        '''Attribute which describes the day number within the month. Eg. 31
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DayOfMonth As Global.System.Nullable(Of Integer)
        
        '''<summary>
        '''Attribute which describes the name of the day. Eg. Tuesday
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DayOfWeek As String
        
        '''<summary>
        '''Attribute which describes the abbreviation name of the day. Eg. Tue
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DayOfWeekAbbreviation As String
        
        '''<summary>
        '''Attribute which describes if the date is a week day.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _WeekDay As Global.System.Nullable(Of Boolean)
        
        '''<summary>
        '''Statistic Measurements recorded by Community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CommunityMeasurements As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
        
        '''<summary>
        '''Statistic Measurements recorded by Station
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationMeasurements As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)
        
        ''' <summary>
        ''' Backing fields for two distinct HistoryDays links. Each is Nothing until expanded or
        ''' loaded, and setting one does not affect the other.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MaxDateRange As HistoryDays
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MinDateRange As HistoryDays
        
        '''<summary>
        '''Create a new Date object.
        '''</summary>
        '''<param name="ID">Initial value of Id.</param>
        '''<param name="fullDate">Initial value of FullDate.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateDate(ID As Integer, fullDate As Global.System.DateTime) As [Date]
            
            ' Only Id and FullDate are set. Year, Month, DayOfMonth, DayOfWeek and the other parts
            ' are not derived from fullDate. A FullDate in December still leaves Month as Nothing,
            ' not 12, until it is assigned.
            Dim newDate As [Date] = New [Date]
            newDate.Id = ID
            newDate.FullDate = fullDate
            Return newDate
        End Function
        
        '''<summary>
        '''Primary key: DateID
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the full date of the sample date
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property FullDate() As Global.System.DateTime
            Get
                ' FullDate is not nullable. An object built with New rather than CreateDate holds
                ' DateTime.MinValue until it is set.
                Return Me._FullDate
            End Get
            Set
                Me._FullDate = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the year. Eg. 2013
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Year() As String
            Get
                ' Year is text while Month and DayOfMonth are numbers, so Year must be converted
                ' before any date arithmetic.
                Return Me._Year
            End Get
            Set
                Me._Year = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the name of the year. Eg. 2013
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property YearName() As String
            Get
                Return Me._YearName
            End Get
            Set
                Me._YearName = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the month number of the year. Eg. 01
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Month() As Global.System.Nullable(Of Integer)
            Get
                ' Month is an Integer, so the leading zero in the "01" example is not kept;
                ' January is held as 1. Nothing means no month was supplied.
                Return Me._Month
            End Get
            Set
                Me._Month = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the month name of the year. Eg. December
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MonthName() As String
            Get
                Return Me._MonthName
            End Get
            Set
                Me._MonthName = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the month abbreviation of the year. Eg. Dec
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MonthAbbreviation() As String
            Get
                Return Me._MonthAbbreviation
            End Get
            Set
                Me._MonthAbbreviation = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the day number within the month. Eg. 31
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DayOfMonth() As Global.System.Nullable(Of Integer)
            Get
                Return Me._DayOfMonth
            End Get
            Set
                Me._DayOfMonth = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the name of the day. Eg. Tuesday
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DayOfWeek() As String
            Get
                Return Me._DayOfWeek
            End Get
            Set
                Me._DayOfWeek = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes the abbreviation name of the day. Eg. Tue
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DayOfWeekAbbreviation() As String
            Get
                Return Me._DayOfWeekAbbreviation
            End Get
            Set
                Me._DayOfWeekAbbreviation = value
            End Set
        End Property
        
        '''<summary>
        '''Attribute which describes if the date is a week day.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property WeekDay() As Global.System.Nullable(Of Boolean)
            Get
                ' Nothing means the flag was not supplied, which is distinct from False.
                Return Me._WeekDay
            End Get
            Set
                Me._WeekDay = value
            End Set
        End Property
        
        '''<summary>
        '''Statistic Measurements recorded by Community
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CommunityMeasurements() As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
            Get
                Return Me._CommunityMeasurements
            End Get
            Set
                ' A Nothing assignment keeps the existing collection, so the getter always returns
                ' a list.
                If (Not (value) Is Nothing) Then
                    Me._CommunityMeasurements = value
                End If
            End Set
        End Property
        
        '''<summary>
        '''Statistic Measurements recorded by Station
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationMeasurements() As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)
            Get
                Return Me._StationMeasurements
            End Get
            Set
                ' Same rule as CommunityMeasurements: Nothing is ignored and the current list is
                ' kept.
                If (Not (value) Is Nothing) Then
                    Me._StationMeasurements = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of MinDateRange. Nothing here checks how the two ranges relate.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MaxDateRange() As HistoryDays
            Get
                Return Me._MaxDateRange
            End Get
            Set
                Me._MaxDateRange = value
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MinDateRange() As HistoryDays
            Get
                Return Me._MinDateRange
            End Get
            Set
                Me._MinDateRange = value
            End Set
        End Property
    End Class
    
End Namespace
