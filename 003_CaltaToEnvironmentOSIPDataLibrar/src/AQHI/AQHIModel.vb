' Defines three client-side entity classes for an OData service read through
' System.Data.Services.Client: community measurements, community AQHI readings, and a date record
' that links back to measurements. Each class pairs private backing fields with public properties.
' Every setter stores the value and then calls OnPropertyChanged with the property's name, which
' raises the INotifyPropertyChanged event so that bound views or a tracking DataServiceCollection
' can react. The EntitySet and DataServiceKey attributes tell the client which server entity set a
' type belongs to and that Id identifies each entity. Shared Create functions build an instance
' from a fixed set of values; every other property keeps its type default until the caller or the
' client library assigns it.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.Data.Services.Client

Namespace AQHI

    ''' <summary>
    ''' One measurement row for a community, served from the "CommunityMeasurements" entity set and
    ''' keyed by Id. Besides its scalar columns, it holds references to related Parameter,
    ''' Community, Zone, Date and Time entities through its navigation properties.
    ''' </summary>
    <EntitySetAttribute("CommunityMeasurements")> _
    <DataServiceKeyAttribute("Id")> _
    Public Class CommunityMeasurement
        Implements INotifyPropertyChanged

        ''' <summary>
        ''' Backing fields start at their type defaults: 0 for _Id, and Nothing for the strings, the
        ''' nullable values and the entity references. Only the property setters below change them,
        ''' so each change is announced by an event.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Id As Integer
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _CommunityName As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _ParameterName As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _DeterminantParameterName As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _ReadingDate As Nullable(Of Date)
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Value As Nullable(Of Decimal)
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _AQHIStatus As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _HealthRisk As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _GeneralPopulationMessage As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _AtRiskMessage As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _OdourMessage As String
        ''' <summary>
        ''' Two separate references of the same Parameter type. One pairs with ParameterName and the
        ''' other with DeterminantParameterName, so a row can point at two different Parameter
        ''' entities.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Parameter As Parameter
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _DeterminedByParameter As Parameter
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Community As Community
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Zone As Zone
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Date As [Date]
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Time As Time

        ''' <summary>
        ''' Builds a measurement from seven values and leaves DeterminantParameterName, ReadingDate,
        ''' Value, AQHIStatus and every navigation reference at their defaults. For example,
        ''' CreateCommunityMeasurement(5, "X", "Y", ...) gives Id = 5 but Value = Nothing, so a
        ''' caller that needs a reading must set it afterwards.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateCommunityMeasurement(ByVal ID As Integer, ByVal communityName As String, ByVal parameterName As String, ByVal healthRisk As String, ByVal generalPopulationMessage As String, ByVal atRiskMessage As String, ByVal odourMessage As String) As CommunityMeasurement
            ' The object is brand new and has no handlers attached yet, so the PropertyChanged
            ' events raised by the assignments below reach no listener.
            Dim newMeasurement As CommunityMeasurement = New CommunityMeasurement()
            newMeasurement.Id = ID
            newMeasurement.CommunityName = communityName
            newMeasurement.ParameterName = parameterName
            newMeasurement.HealthRisk = healthRisk
            newMeasurement.GeneralPopulationMessage = generalPopulationMessage
            newMeasurement.AtRiskMessage = atRiskMessage
            newMeasurement.OdourMessage = odourMessage
            Return newMeasurement
        End Function

        ''' <summary>
        ''' The key named in DataServiceKeyAttribute. The setter has no equality check, so assigning
        ''' the same number again still raises PropertyChanged; this holds for every setter in this
        ''' file.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property CommunityName() As String
            Get
                Return Me._CommunityName
            End Get
            Set(ByVal value As String)
                Me._CommunityName = value
                Me.OnPropertyChanged("CommunityName")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set(ByVal value As String)
                Me._ParameterName = value
                Me.OnPropertyChanged("ParameterName")
            End Set
        End Property

        ''' <summary>
        ''' Stored separately from ParameterName; the two names may differ for the same row and are
        ''' not kept in step with each other or with the Parameter references.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property DeterminantParameterName() As String
            Get
                Return Me._DeterminantParameterName
            End Get
            Set(ByVal value As String)
                Me._DeterminantParameterName = value
                Me.OnPropertyChanged("DeterminantParameterName")
            End Set
        End Property

        ''' <summary>
        ''' Nullable, so a row with no reading time holds Nothing rather than a default date.
        ''' Callers should test HasValue before reading .Value.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property ReadingDate() As Nullable(Of Date)
            Get
                Return Me._ReadingDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._ReadingDate = value
                Me.OnPropertyChanged("ReadingDate")
            End Set
        End Property

        ''' <summary>
        ''' A Nothing value means no reading rather than zero; code that sums or compares values
        ''' must handle HasValue being False.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Value() As Nullable(Of Decimal)
            Get
                Return Me._Value
            End Get
            Set(ByVal newValue As Nullable(Of Decimal))
                Me._Value = newValue
                Me.OnPropertyChanged("Value")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property AQHIStatus() As String
            Get
                Return Me._AQHIStatus
            End Get
            Set(ByVal value As String)
                Me._AQHIStatus = value
                Me.OnPropertyChanged("AQHIStatus")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property HealthRisk() As String
            Get
                Return Me._HealthRisk
            End Get
            Set(ByVal value As String)
                Me._HealthRisk = value
                Me.OnPropertyChanged("HealthRisk")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property GeneralPopulationMessage() As String
            Get
                Return Me._GeneralPopulationMessage
            End Get
            Set(ByVal value As String)
                Me._GeneralPopulationMessage = value
                Me.OnPropertyChanged("GeneralPopulationMessage")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property AtRiskMessage() As String
            Get
                Return Me._AtRiskMessage
            End Get
            Set(ByVal value As String)
                Me._AtRiskMessage = value
                Me.OnPropertyChanged("AtRiskMessage")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property OdourMessage() As String
            Get
                Return Me._OdourMessage
            End Get
            Set(ByVal value As String)
                Me._OdourMessage = value
                Me.OnPropertyChanged("OdourMessage")
            End Set
        End Property

        ''' <summary>
        ''' Navigation reference to a related entity; it stays Nothing unless the caller or the
        ''' client library assigns it, and setting it does not change ParameterName.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set(ByVal value As Parameter)
                Me._Parameter = value
                Me.OnPropertyChanged("Parameter")
            End Set
        End Property

        ''' <summary>
        ''' Second Parameter reference, independent of Parameter; assigning one never touches the
        ''' other.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property DeterminedByParameter() As Parameter
            Get
                Return Me._DeterminedByParameter
            End Get
            Set(ByVal value As Parameter)
                Me._DeterminedByParameter = value
                Me.OnPropertyChanged("DeterminedByParameter")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Community() As Community
            Get
                Return Me._Community
            End Get
            Set(ByVal value As Community)
                Me._Community = value
                Me.OnPropertyChanged("Community")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Zone() As Zone
            Get
                Return Me._Zone
            End Get
            Set(ByVal value As Zone)
                Me._Zone = value
                Me.OnPropertyChanged("Zone")
            End Set
        End Property

        ''' <summary>
        ''' Square brackets let the entity type named Date be used as a property name and type
        ''' despite clashing with the Visual Basic keyword; the event still reports the plain name
        ''' "Date".
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [Date]() As [Date]
            Get
                Return Me._Date
            End Get
            Set(ByVal value As [Date])
                Me._Date = value
                Me.OnPropertyChanged("Date")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Time() As Time
            Get
                Return Me._Time
            End Get
            Set(ByVal value As Time)
                Me._Time = value
                Me.OnPropertyChanged("Time")
            End Set
        End Property

        ''' <summary>
        ''' Raised by every setter after the backing field has been updated, so handlers that read
        ''' the property see the new value.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Central notification point for all setters. An override that does not call the base
        ''' method stops PropertyChanged from being raised for this entity.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' When no handler is attached, RaiseEvent does nothing. A fresh
            ' PropertyChangedEventArgs is created on each call, carrying the name string passed by
            ' the setter.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

    ''' <summary>
    ''' Summary AQHI row for a community, served from the "CommunityAQHIs" entity set and keyed by
    ''' Id. It carries the index, three forecast periods and the health messages as text, plus a
    ''' reference to its Community.
    ''' </summary>
    <EntitySetAttribute("CommunityAQHIs")> _
    <DataServiceKeyAttribute("Id")> _
    Public Class CommunityAQHI
        Implements INotifyPropertyChanged

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Id As Integer
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _CommunityName As String
        ''' <summary>
        ''' A String here, unlike CommunityMeasurement.ReadingDate, which is Nullable(Of Date). Any
        ''' date arithmetic must first parse this text, and that parse can fail or yield Nothing.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _ReadingDate As String
        ''' <summary>
        ''' The index value is held as text, so comparing or ordering readings needs a numeric parse
        ''' first; a blank or non-numeric string would fail that parse.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _AQHI As String
        ''' <summary>
        ''' Text fields kept apart from the AQHI and forecast values. Both are plain strings with no
        ''' link enforced by the class.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _AQHIDisabledText As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _ForecastToday As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _ForecastTonight As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _ForecastTomorrow As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _ForecastDisabledText As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _HealthRisk As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _GeneralPopulationMessage As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _AtRiskMessage As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _OdourMessage As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Community As Community

        ''' <summary>
        ''' Fills Id, CommunityName and the four message fields only; ReadingDate, AQHI, every
        ''' forecast field, both disabled-text fields and Community stay Nothing until set.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateCommunityAQHI(ByVal ID As Integer, ByVal communityName As String, ByVal healthRisk As String, ByVal generalPopulationMessage As String, ByVal atRiskMessage As String, ByVal odourMessage As String) As CommunityAQHI
            Dim newAqhi As CommunityAQHI = New CommunityAQHI()
            newAqhi.Id = ID
            newAqhi.CommunityName = communityName
            newAqhi.HealthRisk = healthRisk
            newAqhi.GeneralPopulationMessage = generalPopulationMessage
            newAqhi.AtRiskMessage = atRiskMessage
            newAqhi.OdourMessage = odourMessage
            Return newAqhi
        End Function

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property CommunityName() As String
            Get
                Return Me._CommunityName
            End Get
            Set(ByVal value As String)
                Me._CommunityName = value
                Me.OnPropertyChanged("CommunityName")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property ReadingDate() As String
            Get
                Return Me._ReadingDate
            End Get
            Set(ByVal value As String)
                Me._ReadingDate = value
                Me.OnPropertyChanged("ReadingDate")
            End Set
        End Property

        ''' <summary>
        ''' Setting this does not update AQHIDisabledText or the forecasts; each field is announced
        ''' and stored on its own.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property AQHI() As String
            Get
                Return Me._AQHI
            End Get
            Set(ByVal value As String)
                Me._AQHI = value
                Me.OnPropertyChanged("AQHI")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property AQHIDisabledText() As String
            Get
                Return Me._AQHIDisabledText
            End Get
            Set(ByVal value As String)
                Me._AQHIDisabledText = value
                Me.OnPropertyChanged("AQHIDisabledText")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property ForecastToday() As String
            Get
                Return Me._ForecastToday
            End Get
            Set(ByVal value As String)
                Me._ForecastToday = value
                Me.OnPropertyChanged("ForecastToday")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property ForecastTonight() As String
            Get
                Return Me._ForecastTonight
            End Get
            Set(ByVal value As String)
                Me._ForecastTonight = value
                Me.OnPropertyChanged("ForecastTonight")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property ForecastTomorrow() As String
            Get
                Return Me._ForecastTomorrow
            End Get
            Set(ByVal value As String)
                Me._ForecastTomorrow = value
                Me.OnPropertyChanged("ForecastTomorrow")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property ForecastDisabledText() As String
            Get
                Return Me._ForecastDisabledText
            End Get
            Set(ByVal value As String)
                Me._ForecastDisabledText = value
                Me.OnPropertyChanged("ForecastDisabledText")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property HealthRisk() As String
            Get
                Return Me._HealthRisk
            End Get
            Set(ByVal value As String)
                Me._HealthRisk = value
                Me.OnPropertyChanged("HealthRisk")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property GeneralPopulationMessage() As String
            Get
                Return Me._GeneralPopulationMessage
            End Get
            Set(ByVal value As String)
                Me._GeneralPopulationMessage = value
                Me.OnPropertyChanged("GeneralPopulationMessage")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property AtRiskMessage() As String
            Get
                Return Me._AtRiskMessage
            End Get
            Set(ByVal value As String)
                Me._AtRiskMessage = value
                Me.OnPropertyChanged("AtRiskMessage")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property OdourMessage() As String
            Get
                Return Me._OdourMessage
            End Get
            Set(ByVal value As String)
                Me._OdourMessage = value
                Me.OnPropertyChanged("OdourMessage")
            End Set
        End Property

        ''' <summary>
        ''' The only navigation property on this type; it is Nothing unless assigned and is not
        ''' derived from CommunityName.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Community() As Community
            Get
                Return Me._Community
            End Get
            Set(ByVal value As Community)
                Me._Community = value
                Me.OnPropertyChanged("Community")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same pattern as in CommunityMeasurement: setters pass their own property name, so the
        ''' strings must match the property names exactly for bindings to refresh.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

    ''' <summary>
    ''' A calendar day from the "Dates" entity set, keyed by Id. It holds the full date, text and
    ''' number parts of it, and collections of the community and station measurements linked to it.
    ''' </summary>
    <EntitySetAttribute("Dates")> _
    <DataServiceKeyAttribute("Id")> _
    Public Class [Date]
        Implements INotifyPropertyChanged

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Id As Integer
        ''' <summary>
        ''' The only non-nullable date part; every other part below may be Nothing and is not
        ''' computed from this value.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _FullDate As Date
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Year As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _YearName As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _Month As Nullable(Of Integer)
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _MonthName As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _MonthAbbreviation As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _DayOfMonth As Nullable(Of Integer)
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _DayOfWeek As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _DayOfWeekAbbreviation As String
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _WeekDay As Nullable(Of Boolean)
        ''' <summary>
        ''' Both collections are created in the constructor, so they are non-Nothing on a new
        ''' instance until a setter replaces them.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _CommunityMeasurements As DataServiceCollection(Of CommunityMeasurement)
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _StationMeasurements As DataServiceCollection(Of StationMeasurement)
        ''' <summary>
        ''' Two references of the same HistoryDays type, Nothing by default and changed only through
        ''' their setters.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _MaxDateRange As HistoryDays
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Private _MinDateRange As HistoryDays

        ''' <summary>
        ''' Creates empty collections so that code reading CommunityMeasurements or
        ''' StationMeasurements on a new instance does not meet Nothing.
        ''' </summary>
        Public Sub New()
            ' Nothing as the item source gives an empty collection, and TrackingMode.None means it
            ' is not bound to a DataServiceContext, so adding or removing items here is not
            ' recorded as a change for the service.
            Me._CommunityMeasurements = New DataServiceCollection(Of CommunityMeasurement)(Nothing, TrackingMode.None)
            Me._StationMeasurements = New DataServiceCollection(Of StationMeasurement)(Nothing, TrackingMode.None)
        End Sub

        ''' <summary>
        ''' Sets only Id and FullDate; Year, Month, DayOfMonth and the other parts are not derived
        ''' from fullDate and remain Nothing until assigned.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateDate(ByVal ID As Integer, ByVal fullDate As Date) As [Date]
            Dim newDate As [Date] = New [Date]()
            newDate.Id = ID
            newDate.FullDate = fullDate
            Return newDate
        End Function

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [FullDate]() As Date
            Get
                Return Me._FullDate
            End Get
            Set(ByVal value As Date)
                Me._FullDate = value
                Me.OnPropertyChanged("FullDate")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [Year]() As String
            Get
                Return Me._Year
            End Get
            Set(ByVal value As String)
                Me._Year = value
                Me.OnPropertyChanged("Year")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [YearName]() As String
            Get
                Return Me._YearName
            End Get
            Set(ByVal value As String)
                Me._YearName = value
                Me.OnPropertyChanged("YearName")
            End Set
        End Property

        ''' <summary>
        ''' Nullable, so a missing month reads as Nothing rather than 0; it is independent of
        ''' MonthName and MonthAbbreviation.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [Month]() As Nullable(Of Integer)
            Get
                Return Me._Month
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._Month = value
                Me.OnPropertyChanged("Month")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [MonthName]() As String
            Get
                Return Me._MonthName
            End Get
            Set(ByVal value As String)
                Me._MonthName = value
                Me.OnPropertyChanged("MonthName")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [MonthAbbreviation]() As String
            Get
                Return Me._MonthAbbreviation
            End Get
            Set(ByVal value As String)
                Me._MonthAbbreviation = value
                Me.OnPropertyChanged("MonthAbbreviation")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [DayOfMonth]() As Nullable(Of Integer)
            Get
                Return Me._DayOfMonth
            End Get
            Set(ByVal value As Nullable(Of Integer))
                Me._DayOfMonth = value
                Me.OnPropertyChanged("DayOfMonth")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [DayOfWeek]() As String
            Get
                Return Me._DayOfWeek
            End Get
            Set(ByVal value As String)
                Me._DayOfWeek = value
                Me.OnPropertyChanged("DayOfWeek")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [DayOfWeekAbbreviation]() As String
            Get
                Return Me._DayOfWeekAbbreviation
            End Get
            Set(ByVal value As String)
                Me._DayOfWeekAbbreviation = value
                Me.OnPropertyChanged("DayOfWeekAbbreviation")
            End Set
        End Property

        ''' <summary>
        ''' A Nullable(Of Boolean) has three states: True, False or Nothing. A test such as If
        ''' d.WeekDay Then treats Nothing as not true.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property [WeekDay]() As Nullable(Of Boolean)
            Get
                Return Me._WeekDay
            End Get
            Set(ByVal value As Nullable(Of Boolean))
                Me._WeekDay = value
                Me.OnPropertyChanged("WeekDay")
            End Set
        End Property

        ''' <summary>
        ''' The setter replaces the whole collection object, so the empty one from the constructor
        ''' is dropped. Handlers that held the old collection keep pointing at it, and assigning
        ''' Nothing makes this getter return Nothing.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property CommunityMeasurements() As DataServiceCollection(Of CommunityMeasurement)
            Get
                Return Me._CommunityMeasurements
            End Get
            Set(ByVal value As DataServiceCollection(Of CommunityMeasurement))
                Me._CommunityMeasurements = value
                Me.OnPropertyChanged("CommunityMeasurements")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property StationMeasurements() As DataServiceCollection(Of StationMeasurement)
            Get
                Return Me._StationMeasurements
            End Get
            Set(ByVal value As DataServiceCollection(Of StationMeasurement))
                Me._StationMeasurements = value
                Me.OnPropertyChanged("StationMeasurements")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property MaxDateRange() As HistoryDays
            Get
                Return Me._MaxDateRange
            End Get
            Set(ByVal value As HistoryDays)
                Me._MaxDateRange = value
                Me.OnPropertyChanged("MaxDateRange")
            End Set
        End Property

        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Public Property MinDateRange() As HistoryDays
            Get
                Return Me._MinDateRange
            End Get
            Set(ByVal value As HistoryDays)
                Me._MinDateRange = value
                Me.OnPropertyChanged("MinDateRange")
            End Set
        End Property

        ''' <summary>
        ''' Raised by every setter of this type, including those of the two collection properties
        ''' when a new collection object is assigned.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Called only by the setters; changes made inside a collection, such as adding a
        ''' measurement, do not pass through here.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

End Namespace
