' Defines the client-side entity classes of an air quality archive data service: stations,
' collection periods, exceedance records and measured parameters. Each class is marked with
' DataServiceKeyAttribute so the WCF Data Services client knows which property identifies an
' entity. State lives in private fields reached only through property accessors, and each class
' has a shared Create function that builds an instance and fills its scalar properties through
' those accessors. Exceedance points to one Station, Parameter, CollectionPeriod, CollectionMethod
' and CollectionType through reference properties, while Station, Parameter and CollectionPeriod
' hold collections of Exceedance and measurement objects. Nothing here keeps the two sides of a
' link in step, so each side has to be set on its own.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.Xml.Serialization

Namespace AirQualityArchive

    ''' <summary>
    ''' There are no comments for Station in the schema.
    ''' </summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class Station

        ''' <summary>
        ''' Backing field for the entity key named in DataServiceKeyAttribute("Id") on the class.
        ''' The data service client builds each Station's identity from this value, so every Station
        ''' it tracks needs a distinct Id.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ShortName As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Type As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Status As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Owner As String

        ''' <summary>
        ''' A non-nullable Date. A Station built with New and never given a start date holds the
        ''' default Date value (midnight, 1 January of year 1) rather than an empty value, which is
        ''' unlike EffectiveEndDate.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EffectiveStartDate As Date

        ''' <summary>
        ''' Nullable so that a station can have no end date; it stays Nothing unless set. Callers
        ''' should test HasValue before reading Value, because reading Value of an empty Nullable
        ''' throws InvalidOperationException.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EffectiveEndDate As Nullable(Of Date)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LocationDescription As String

        ''' <summary>
        ''' The number and its unit are held in separate fields, and nothing in this class converts
        ''' between units. Two elevations are only comparable when their ElevationUnit strings
        ''' match.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Elevation As Decimal

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ElevationUnit As String

        ''' <summary>
        ''' Latitude and Longitude are independent Nullable values that the factory never sets. A
        ''' station can end up with one filled and the other Nothing, so code that plots a position
        ''' has to check both.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Latitude As Nullable(Of Decimal)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Longitude As Nullable(Of Decimal)

        ''' <summary>
        ''' Initialised at declaration, so even a Station made with New starts with an empty
        ''' collection (Count 0) rather than Nothing. The setter's guard below keeps it that way.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DailyAverageMeasurements As Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement)()

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthlyAverageMeasurements As Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement)()

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As Global.System.Collections.ObjectModel.Collection(Of Measurement) = New Global.System.Collections.ObjectModel.Collection(Of Measurement)()

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Exceedances As Global.System.Collections.ObjectModel.Collection(Of Exceedance) = New Global.System.Collections.ObjectModel.Collection(Of Exceedance)()

        ''' <summary>
        ''' Create a new Station object.
        ''' </summary>
        ''' <param name="ID">Initial value of Id.</param>
        ''' <param name="name">Initial value of Name.</param>
        ''' <param name="shortName">Initial value of ShortName.</param>
        ''' <param name="type">Initial value of Type.</param>
        ''' <param name="status">Initial value of Status.</param>
        ''' <param name="owner">Initial value of Owner.</param>
        ''' <param name="effectiveStartDate">Initial value of EffectiveStartDate.</param>
        ''' <param name="locationDescription">Initial value of LocationDescription.</param>
        ''' <param name="elevation">Initial value of Elevation.</param>
        ''' <param name="elevationUnit">Initial value of ElevationUnit.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateStation(ByVal ID As Integer, ByVal name As String, ByVal shortName As String, ByVal type As String, ByVal status As String, ByVal owner As String, ByVal effectiveStartDate As Date, ByVal locationDescription As String, ByVal elevation As Decimal, ByVal elevationUnit As String) As Station
            ' Builds the station with the parameterless constructor and then assigns each argument
            ' through its property, so any logic added to a setter also runs here.
            ' EffectiveEndDate, Latitude and Longitude are not parameters and stay Nothing; the
            ' four collections stay empty. No argument is checked, so Nothing strings are stored
            ' as given.
            Dim newStation As New Station()
            ' Visual Basic names are case-insensitive, so the unqualified ID is the parameter,
            ' which shadows the property of the same name. The property is reached only through
            ' newStation. The same holds for name, type, status and the other arguments below.
            newStation.Id = ID
            newStation.Name = name
            newStation.ShortName = shortName
            newStation.Type = type
            newStation.Status = status
            newStation.Owner = owner
            newStation.EffectiveStartDate = effectiveStartDate
            newStation.LocationDescription = locationDescription
            newStation.Elevation = elevation
            newStation.ElevationUnit = elevationUnit
            Return newStation
        End Function

        ''' <summary>
        ''' Plain pass-through to _Id. The setter raises no event and does no validation, so
        ''' changing the key of an object the client already tracks is not detected here.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set(ByVal value As String)
                Me._ShortName = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Type() As String
            Get
                Return Me._Type
            End Get
            Set(ByVal value As String)
                Me._Type = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Status() As String
            Get
                Return Me._Status
            End Get
            Set(ByVal value As String)
                Me._Status = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Owner() As String
            Get
                Return Me._Owner
            End Get
            Set(ByVal value As String)
                Me._Owner = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EffectiveStartDate() As Date
            Get
                Return Me._EffectiveStartDate
            End Get
            Set(ByVal value As Date)
                Me._EffectiveStartDate = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the stored Nullable as it is. An unset end date comes back with HasValue False,
        ''' not as a default Date.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EffectiveEndDate() As Nullable(Of Date)
            Get
                Return Me._EffectiveEndDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._EffectiveEndDate = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LocationDescription() As String
            Get
                Return Me._LocationDescription
            End Get
            Set(ByVal value As String)
                Me._LocationDescription = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Elevation() As Decimal
            Get
                Return Me._Elevation
            End Get
            Set(ByVal value As Decimal)
                Me._Elevation = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ElevationUnit() As String
            Get
                Return Me._ElevationUnit
            End Get
            Set(ByVal value As String)
                Me._ElevationUnit = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Latitude() As Nullable(Of Decimal)
            Get
                Return Me._Latitude
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._Latitude = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Longitude() As Nullable(Of Decimal)
            Get
                Return Me._Longitude
            End Get
            Set(ByVal value As Nullable(Of Decimal))
                Me._Longitude = value
            End Set
        End Property

        ''' <summary>
        ''' The getter hands out the station's own collection instance, not a copy. Calling Add or
        ''' Remove on the result changes this station's state directly.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DailyAverageMeasurements() As Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement)
            Get
                Return Me._DailyAverageMeasurements
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement))
                ' Assigning Nothing is silently ignored and the previous collection is kept. For
                ' example, station.DailyAverageMeasurements = Nothing leaves the existing items in
                ' place; to empty the collection, call Clear on it instead. Because of this guard
                ' the getter never returns Nothing.
                If (Not (value) Is Nothing) Then
                    ' Stores the caller's collection by reference. Later changes the caller makes
                    ' to that same collection object show up on this station.
                    Me._DailyAverageMeasurements = value
                End If
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MonthlyAverageMeasurements() As Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement)
            Get
                Return Me._MonthlyAverageMeasurements
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement))
                ' Same Nothing guard as DailyAverageMeasurements: a Nothing assignment is dropped,
                ' so the getter always returns a usable collection.
                If (Not (value) Is Nothing) Then
                    Me._MonthlyAverageMeasurements = value
                End If
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As Global.System.Collections.ObjectModel.Collection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of Measurement))
                ' Ignores Nothing for the same reason. A non-Nothing value replaces the whole
                ' collection reference, and items that were only in the old collection are no
                ' longer reachable from this station.
                If (Not (value) Is Nothing) Then
                    Me._Measurements = value
                End If
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Exceedances() As Global.System.Collections.ObjectModel.Collection(Of Exceedance)
            Get
                Return Me._Exceedances
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of Exceedance))
                ' Ignores Nothing, as the other collection setters do. Adding an Exceedance here
                ' does not set that exceedance's Station property; the link back has to be
                ' assigned separately.
                If (Not (value) Is Nothing) Then
                    Me._Exceedances = value
                End If
            End Set
        End Property
    End Class

    ''' <summary>
    ''' There are no comments for CollectionPeriod in the schema.
    ''' </summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class CollectionPeriod

        ''' <summary>
        ''' The entity key here is a String, unlike Station's Integer key. The setter does not
        ''' reject Nothing or empty text even though this is the value the client uses to identify
        ''' the period.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Description As String

        ''' <summary>
        ''' Held as one string. This class never parses or checks it, so any structure inside it is
        ''' up to the code that reads it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ValidStartTimes As String

        ''' <summary>
        ''' Starts empty instead of Nothing, like the collection fields on Station.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As Global.System.Collections.ObjectModel.Collection(Of Measurement) = New Global.System.Collections.ObjectModel.Collection(Of Measurement)()

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Exceedances As Global.System.Collections.ObjectModel.Collection(Of Exceedance) = New Global.System.Collections.ObjectModel.Collection(Of Exceedance)()

        ''' <summary>
        ''' Create a new CollectionPeriod object.
        ''' </summary>
        ''' <param name="ID">Initial value of Id.</param>
        ''' <param name="name">Initial value of Name.</param>
        ''' <param name="description">Initial value of Description.</param>
        ''' <param name="validStartTimes">Initial value of ValidStartTimes.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateCollectionPeriod(ByVal ID As String, ByVal name As String, ByVal description As String, ByVal validStartTimes As String) As CollectionPeriod
            ' Sets all four scalar properties through their setters, so only the two collections
            ' are left at their empty initial state. None of the strings is checked for Nothing.
            Dim newCollectionPeriod As New CollectionPeriod()
            newCollectionPeriod.Id = ID
            newCollectionPeriod.Name = name
            newCollectionPeriod.Description = description
            newCollectionPeriod.ValidStartTimes = validStartTimes
            Return newCollectionPeriod
        End Function

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set(ByVal value As String)
                Me._Id = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set(ByVal value As String)
                Me._Description = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ValidStartTimes() As String
            Get
                Return Me._ValidStartTimes
            End Get
            Set(ByVal value As String)
                Me._ValidStartTimes = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As Global.System.Collections.ObjectModel.Collection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of Measurement))
                ' A Nothing assignment is ignored, so Measurements can be read without a null
                ' check.
                If (Not (value) Is Nothing) Then
                    Me._Measurements = value
                End If
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Exceedances() As Global.System.Collections.ObjectModel.Collection(Of Exceedance)
            Get
                Return Me._Exceedances
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of Exceedance))
                ' The same guard for Exceedances. Adding an Exceedance here does not set that
                ' Exceedance's CollectionPeriod property.
                If (Not (value) Is Nothing) Then
                    Me._Exceedances = value
                End If
            End Set
        End Property
    End Class

    ''' <summary>
    ''' There are no comments for Exceedance in the schema.
    ''' </summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
    Public Class Exceedance

        ''' <summary>
        ''' Backing field for the Integer entity key named in DataServiceKeyAttribute("Key") on this
        ''' class.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer

        ''' <summary>
        ''' Non-nullable Decimal. An Exceedance made with New and never assigned holds 0 here, which
        ''' cannot be told apart from a real value of 0.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Value As Decimal

        ''' <summary>
        ''' StartDateTime and EndDateTime are both nullable and are not set by the factory. Nothing
        ''' here requires the start to come before the end or both to be present.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StartDateTime As Nullable(Of Date)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EndDateTime As Nullable(Of Date)

        ''' <summary>
        ''' StationName is a separate string from the Station reference property. Setting either one
        ''' leaves the other unchanged, so the two can disagree.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationName As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ParameterName As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethodName As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionTypeName As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionPeriodName As String

        ''' <summary>
        ''' The reference fields start as Nothing, and the factory does not set them. An Exceedance
        ''' from CreateExceedance has names but no linked objects until these properties are
        ''' assigned.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionPeriod As CollectionPeriod

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethod As CollectionMethod

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionType As CollectionType

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Station As Station

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameter As Parameter

        ''' <summary>
        ''' Create a new Exceedance object.
        ''' </summary>
        ''' <param name="key">Initial value of Key.</param>
        ''' <param name="value">Initial value of Value.</param>
        ''' <param name="stationName">Initial value of StationName.</param>
        ''' <param name="parameterName">Initial value of ParameterName.</param>
        ''' <param name="collectionMethodName">Initial value of CollectionMethodName.</param>
        ''' <param name="collectionTypeName">Initial value of CollectionTypeName.</param>
        ''' <param name="collectionPeriodName">Initial value of CollectionPeriodName.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateExceedance(ByVal key As Integer, ByVal value As Decimal, ByVal stationName As String, ByVal parameterName As String, ByVal collectionMethodName As String, ByVal collectionTypeName As String, ByVal collectionPeriodName As String) As Exceedance
            ' Fills the key, the value and the five name strings; StartDateTime, EndDateTime and
            ' all five reference properties stay Nothing. For example, CreateExceedance(1, 12.5D,
            ' "S", "P", "M", "T", "C") gives StationName "S" but Station Nothing.
            Dim newExceedance As New Exceedance()
            newExceedance.Key = key
            ' The argument value shadows the property Value here, because names are
            ' case-insensitive. The right side is therefore the incoming Decimal, and the target
            ' is reached through newExceedance.
            newExceedance.Value = value
            newExceedance.StationName = stationName
            newExceedance.ParameterName = parameterName
            newExceedance.CollectionMethodName = collectionMethodName
            newExceedance.CollectionTypeName = collectionTypeName
            newExceedance.CollectionPeriodName = collectionPeriodName
            Return newExceedance
        End Function

        ''' <summary>
        ''' Pass-through to the key field. The setter does not check for duplicates.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set(ByVal value As Integer)
                Me._Key = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set(ByVal value As Decimal)
                ' Inside this setter the parameter value shadows the property Value of the same
                ' name. The right side is the incoming Decimal, not a recursive read of the
                ' property.
                Me._Value = value
            End Set
        End Property

        ''' <summary>
        ''' Returns Nothing when no start time was stored. Test HasValue before reading Value.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StartDateTime() As Nullable(Of Date)
            Get
                Return Me._StartDateTime
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._StartDateTime = value
            End Set
        End Property

        ''' <summary>
        ''' Like StartDateTime, this may be Nothing, and it is not compared against StartDateTime.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EndDateTime() As Nullable(Of Date)
            Get
                Return Me._EndDateTime
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._EndDateTime = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set(ByVal value As String)
                Me._StationName = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set(ByVal value As String)
                Me._ParameterName = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethodName() As String
            Get
                Return Me._CollectionMethodName
            End Get
            Set(ByVal value As String)
                Me._CollectionMethodName = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionTypeName() As String
            Get
                Return Me._CollectionTypeName
            End Get
            Set(ByVal value As String)
                Me._CollectionTypeName = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionPeriodName() As String
            Get
                Return Me._CollectionPeriodName
            End Get
            Set(ByVal value As String)
                Me._CollectionPeriodName = value
            End Set
        End Property

        ''' <summary>
        ''' The property shares its name with its type. Inside this class, CollectionPeriod in a
        ''' type position still names the class. The setter only stores the reference: it does not
        ''' add this exceedance to the period's Exceedances collection and does not update
        ''' CollectionPeriodName.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionPeriod() As CollectionPeriod
            Get
                Return Me._CollectionPeriod
            End Get
            Set(ByVal value As CollectionPeriod)
                Me._CollectionPeriod = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the reference only. CollectionMethodName is not updated from it, and the reverse
        ''' does not happen either.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethod() As CollectionMethod
            Get
                Return Me._CollectionMethod
            End Get
            Set(ByVal value As CollectionMethod)
                Me._CollectionMethod = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the reference only. CollectionTypeName is kept separately and is not changed
        ''' here.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionType() As CollectionType
            Get
                Return Me._CollectionType
            End Get
            Set(ByVal value As CollectionType)
                Me._CollectionType = value
            End Set
        End Property

        ''' <summary>
        ''' Assigning a Station does not update StationName and does not add this exceedance to
        ''' Station.Exceedances. Callers that need both sides must set each one.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Station() As Station
            Get
                Return Me._Station
            End Get
            Set(ByVal value As Station)
                Me._Station = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the reference only. ParameterName and Parameter.Exceedances are left as they
        ''' were, and Nothing is accepted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set(ByVal value As Parameter)
                Me._Parameter = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' There are no comments for Parameter in the schema.
    ''' </summary>
    <Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
    Public Class Parameter

        ''' <summary>
        ''' The entity key is this Short, not the String Id below, so the client identifies a
        ''' Parameter by Key. Under Option Strict On, an Integer variable must be converted with
        ''' CShort before it can be passed or assigned. Its range is -32768 to 32767, so
        ''' CShort(40000) throws OverflowException.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Short

        ''' <summary>
        ''' A String Id that is not the entity key. Two Parameters may share an Id without this
        ''' class noticing, since nothing here compares values.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ShortName As String

        ''' <summary>
        ''' Stored as free text, with no format check in this class.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CASNumber As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Unit As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _UnitShort As String

        ''' <summary>
        ''' MinRangeValue and MaxRangeValue are stored as given. This class enforces no relation
        ''' between them, so a minimum of 50 with a maximum of 10 is accepted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MinRangeValue As Decimal

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MaxRangeValue As Decimal

        ''' <summary>
        ''' An Integer held as given. Nothing in this class derives it from the range values or from
        ''' the measurement collections.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Variance As Integer

        ''' <summary>
        ''' This and the next three collection fields start empty, so a new Parameter never exposes
        ''' a Nothing collection.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As Global.System.Collections.ObjectModel.Collection(Of Measurement) = New Global.System.Collections.ObjectModel.Collection(Of Measurement)()

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Exceedances As Global.System.Collections.ObjectModel.Collection(Of Exceedance) = New Global.System.Collections.ObjectModel.Collection(Of Exceedance)()

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DailyAverageMeasurements As Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement)()

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthlyAverageMeasurements As Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement)()

        ''' <summary>
        ''' Create a new Parameter object.
        ''' </summary>
        ''' <param name="key">Initial value of Key.</param>
        ''' <param name="ID">Initial value of Id.</param>
        ''' <param name="name">Initial value of Name.</param>
        ''' <param name="shortName">Initial value of ShortName.</param>
        ''' <param name="cASNumber">Initial value of CASNumber.</param>
        ''' <param name="unit">Initial value of Unit.</param>
        ''' <param name="unitShort">Initial value of UnitShort.</param>
        ''' <param name="minRangeValue">Initial value of MinRangeValue.</param>
        ''' <param name="maxRangeValue">Initial value of MaxRangeValue.</param>
        ''' <param name="variance">Initial value of Variance.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateParameter(ByVal key As Short, ByVal ID As String, ByVal name As String, ByVal shortName As String, ByVal cASNumber As String, ByVal unit As String, ByVal unitShort As String, ByVal minRangeValue As Decimal, ByVal maxRangeValue As Decimal, ByVal variance As Integer) As Parameter
            ' Sets every scalar property through its setter, so only the four collections keep
            ' their empty initial values. The key argument is already a Short, so narrowing from
            ' Integer has to happen at the call site.
            Dim newParameter As New Parameter()
            ' The argument key shadows the property Key of the same name. The property is reached
            ' only through newParameter, as with ID and the other arguments.
            newParameter.Key = key
            newParameter.Id = ID
            newParameter.Name = name
            newParameter.ShortName = shortName
            newParameter.CASNumber = cASNumber
            newParameter.Unit = unit
            newParameter.UnitShort = unitShort
            newParameter.MinRangeValue = minRangeValue
            newParameter.MaxRangeValue = maxRangeValue
            newParameter.Variance = variance
            Return newParameter
        End Function

        ''' <summary>
        ''' Pass-through to the Short key field. The setter raises no event and has no range check
        ''' beyond what the Short type itself allows.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Short
            Get
                Return Me._Key
            End Get
            Set(ByVal value As Short)
                Me._Key = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set(ByVal value As String)
                Me._Id = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set(ByVal value As String)
                Me._ShortName = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CASNumber() As String
            Get
                Return Me._CASNumber
            End Get
            Set(ByVal value As String)
                Me._CASNumber = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Unit() As String
            Get
                Return Me._Unit
            End Get
            Set(ByVal value As String)
                Me._Unit = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property UnitShort() As String
            Get
                Return Me._UnitShort
            End Get
            Set(ByVal value As String)
                Me._UnitShort = value
            End Set
        End Property

        ''' <summary>
        ''' Plain accessor. It does not compare the value with MaxRangeValue when it is set.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MinRangeValue() As Decimal
            Get
                Return Me._MinRangeValue
            End Get
            Set(ByVal value As Decimal)
                Me._MinRangeValue = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MaxRangeValue() As Decimal
            Get
                Return Me._MaxRangeValue
            End Get
            Set(ByVal value As Decimal)
                Me._MaxRangeValue = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Variance() As Integer
            Get
                Return Me._Variance
            End Get
            Set(ByVal value As Integer)
                Me._Variance = value
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As Global.System.Collections.ObjectModel.Collection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of Measurement))
                ' A Nothing assignment is ignored and the existing collection is kept, so
                ' Measurements can be read without a null check.
                If (Not (value) Is Nothing) Then
                    Me._Measurements = value
                End If
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Exceedances() As Global.System.Collections.ObjectModel.Collection(Of Exceedance)
            Get
                Return Me._Exceedances
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of Exceedance))
                ' The same guard for Exceedances. Adding an Exceedance here does not set that
                ' exceedance's Parameter property.
                If (Not (value) Is Nothing) Then
                    Me._Exceedances = value
                End If
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DailyAverageMeasurements() As Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement)
            Get
                Return Me._DailyAverageMeasurements
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of DailyAverageMeasurement))
                ' Ignores Nothing. A non-Nothing collection is stored by reference, so the caller
                ' and this Parameter then share the same list.
                If (Not (value) Is Nothing) Then
                    Me._DailyAverageMeasurements = value
                End If
            End Set
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MonthlyAverageMeasurements() As Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement)
            Get
                Return Me._MonthlyAverageMeasurements
            End Get
            Set(ByVal value As Global.System.Collections.ObjectModel.Collection(Of MonthlyAverageMeasurement))
                ' Ignores Nothing, like the three collection setters above it. This keeps all four
                ' collections on a Parameter non-Nothing for the object's whole lifetime.
                If (Not (value) Is Nothing) Then
                    Me._MonthlyAverageMeasurements = value
                End If
            End Set
        End Property
    End Class

End Namespace
