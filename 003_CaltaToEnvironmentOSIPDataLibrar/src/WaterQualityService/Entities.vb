' Defines the water quality record entity of an OData service client and a module of ByKey
' extension methods that address single entities of the service by their key. The record keeps
' each value in a private field behind a property whose setter stores the value and then raises
' PropertyChanged with the property's name, so listeners learn of every assignment. Key attributes
' on the class tell the OData client that Id identifies a record in the WaterQualityRecords entity
' set. Each ByKey overload turns key values into a key path on an existing query and wraps the
' query's context and that path in a single-entity query object.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports Microsoft.OData.Client


Namespace WaterQualityService
<KeyAttribute("Id")>
<EntitySetAttribute("WaterQualityRecords")>
<OriginalNameAttribute("WaterQualityRecord")>
Partial Public Class WaterQualityRecord
    Inherits BaseEntityType
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Each property below reads and writes one of these fields; assigning a field directly would
    ''' store the value without raising PropertyChanged.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _StationNo As String
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _StationName As String
    ''' <summary>
    ''' Nullable so a record can carry no start year, which stays distinct from a real value of 0.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _PeriodStartYear As Nullable(Of Integer)
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _PeriodEndYear As Nullable(Of Integer)
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _Period As String
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _PeriodAbbreviation As String
    ''' <summary>
    ''' The four component indices are nullable decimals, while the overall WaterQualityIndex field
    ''' is a nullable integer, so code moving values between them must convert.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _MetalsIndex As Nullable(Of Decimal)
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _NutrientsIndex As Nullable(Of Decimal)
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _BacterialIndex As Nullable(Of Decimal)
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _PesticidesIndex As Nullable(Of Decimal)
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _WaterQualityIndex As Nullable(Of Integer)
    ''' <summary>
    ''' Rating codes are plain strings kept apart from the related WaterQualityRating objects
    ''' further down; setting a code does not change the matching object, and setting the object
    ''' does not change the code.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _MetalsRatingCode As String
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _NutrientsRatingCode As String
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _BacterialRatingCode As String
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _PesticidesRatingCode As String
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _WaterQualityIndexRatingCode As String
    ''' <summary>
    ''' Id is the entity key named in KeyAttribute; as a non-nullable integer it reads 0 until it is
    ''' assigned.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _Id As Integer
    ''' <summary>
    ''' Related station object, held independently of the StationNo and StationName strings; the
    ''' setters never copy values between them.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _Station As Station
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _WaterQualityRatingMetals As WaterQualityRating
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _WaterQualityRatingNutrients As WaterQualityRating
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _WaterQualityRatingPesticides As WaterQualityRating
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _WaterQualityRatingBacterial As WaterQualityRating
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Private _WaterQualityRating As WaterQualityRating

    ''' <summary>
    ''' Raised by OnPropertyChanged after every setter call, including when the new value equals the
    ''' old one.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Builds a record with only its key filled in; every other field keeps its default, so
    ''' strings, nullables and related objects are Nothing.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Public Shared Function CreateWaterQualityRecord(ID As Integer) As WaterQualityRecord
        Dim record As WaterQualityRecord = New WaterQualityRecord()
        ' Assigned through the property rather than the field, so the new record's Id assignment
        ' also goes through OnPropertyChanged.
        record.Id = ID
        Return record
    End Function

    ''' <summary>
    ''' Every property in this class follows the same pattern, and OriginalNameAttribute maps it to
    ''' the service's property name, here identical to the property name; renaming the property
    ''' needs the attribute value kept, or the service name no longer matches.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("StationNo")>
    Public Property StationNo() As String
        Get
            Return Me._StationNo
        End Get
        Set(value As String)
            ' The field is stored before the event is raised, so a handler that reads the property
            ' gets the new value.
            Me._StationNo = value
            ' The literal must match the property name exactly; listeners use it to identify what
            ' changed, so renaming the property without changing this string breaks them.
            Me.OnPropertyChanged("StationNo")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("StationName")>
    Public Property StationName() As String
        Get
            Return Me._StationName
        End Get
        Set(value As String)
            Me._StationName = value
            Me.OnPropertyChanged("StationName")
        End Set
    End Property

    ''' <summary>
    ''' Start and end years are separate nullable values; nothing here checks that the start is not
    ''' after the end.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("PeriodStartYear")>
    Public Property PeriodStartYear() As Nullable(Of Integer)
        Get
            Return Me._PeriodStartYear
        End Get
        Set(value As Nullable(Of Integer))
            Me._PeriodStartYear = value
            Me.OnPropertyChanged("PeriodStartYear")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("PeriodEndYear")>
    Public Property PeriodEndYear() As Nullable(Of Integer)
        Get
            Return Me._PeriodEndYear
        End Get
        Set(value As Nullable(Of Integer))
            Me._PeriodEndYear = value
            Me.OnPropertyChanged("PeriodEndYear")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("Period")>
    Public Property Period() As String
        Get
            Return Me._Period
        End Get
        Set(value As String)
            Me._Period = value
            Me.OnPropertyChanged("Period")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("PeriodAbbreviation")>
    Public Property PeriodAbbreviation() As String
        Get
            Return Me._PeriodAbbreviation
        End Get
        Set(value As String)
            Me._PeriodAbbreviation = value
            Me.OnPropertyChanged("PeriodAbbreviation")
        End Set
    End Property

    ''' <summary>
    ''' Accepts Nothing as well as a decimal; no range check is applied to any index value.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("MetalsIndex")>
    Public Property MetalsIndex() As Nullable(Of Decimal)
        Get
            Return Me._MetalsIndex
        End Get
        Set(value As Nullable(Of Decimal))
            Me._MetalsIndex = value
            Me.OnPropertyChanged("MetalsIndex")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("NutrientsIndex")>
    Public Property NutrientsIndex() As Nullable(Of Decimal)
        Get
            Return Me._NutrientsIndex
        End Get
        Set(value As Nullable(Of Decimal))
            Me._NutrientsIndex = value
            Me.OnPropertyChanged("NutrientsIndex")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("BacterialIndex")>
    Public Property BacterialIndex() As Nullable(Of Decimal)
        Get
            Return Me._BacterialIndex
        End Get
        Set(value As Nullable(Of Decimal))
            Me._BacterialIndex = value
            Me.OnPropertyChanged("BacterialIndex")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("PesticidesIndex")>
    Public Property PesticidesIndex() As Nullable(Of Decimal)
        Get
            Return Me._PesticidesIndex
        End Get
        Set(value As Nullable(Of Decimal))
            Me._PesticidesIndex = value
            Me.OnPropertyChanged("PesticidesIndex")
        End Set
    End Property

    ''' <summary>
    ''' Unlike the component indices, the overall index holds whole numbers only.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("WaterQualityIndex")>
    Public Property WaterQualityIndex() As Nullable(Of Integer)
        Get
            Return Me._WaterQualityIndex
        End Get
        Set(value As Nullable(Of Integer))
            Me._WaterQualityIndex = value
            Me.OnPropertyChanged("WaterQualityIndex")
        End Set
    End Property

    ''' <summary>
    ''' Holds only the code text; the full rating lives in WaterQualityRatingMetals and is not
    ''' looked up or updated from here.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("MetalsRatingCode")>
    Public Property MetalsRatingCode() As String
        Get
            Return Me._MetalsRatingCode
        End Get
        Set(value As String)
            Me._MetalsRatingCode = value
            Me.OnPropertyChanged("MetalsRatingCode")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("NutrientsRatingCode")>
    Public Property NutrientsRatingCode() As String
        Get
            Return Me._NutrientsRatingCode
        End Get
        Set(value As String)
            Me._NutrientsRatingCode = value
            Me.OnPropertyChanged("NutrientsRatingCode")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("BacterialRatingCode")>
    Public Property BacterialRatingCode() As String
        Get
            Return Me._BacterialRatingCode
        End Get
        Set(value As String)
            Me._BacterialRatingCode = value
            Me.OnPropertyChanged("BacterialRatingCode")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("PesticidesRatingCode")>
    Public Property PesticidesRatingCode() As String
        Get
            Return Me._PesticidesRatingCode
        End Get
        Set(value As String)
            Me._PesticidesRatingCode = value
            Me.OnPropertyChanged("PesticidesRatingCode")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("WaterQualityIndexRatingCode")>
    Public Property WaterQualityIndexRatingCode() As String
        Get
            Return Me._WaterQualityIndexRatingCode
        End Get
        Set(value As String)
            Me._WaterQualityIndexRatingCode = value
            Me.OnPropertyChanged("WaterQualityIndexRatingCode")
        End Set
    End Property

    ''' <summary>
    ''' Changing Id on a record changes the key that identifies it, since KeyAttribute names this
    ''' property.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("Id")>
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(value As Integer)
            Me._Id = value
            Me.OnPropertyChanged("Id")
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts Nothing and does not touch StationNo, so the two can disagree after an
    ''' assignment.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("Station")>
    Public Property Station() As Station
        Get
            Return Me._Station
        End Get
        Set(value As Station)
            Me._Station = value
            Me.OnPropertyChanged("Station")
        End Set
    End Property

    ''' <summary>
    ''' One of five WaterQualityRating references, one per rating code plus the overall rating; each
    ''' is set independently of its code string.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("WaterQualityRatingMetals")>
    Public Property WaterQualityRatingMetals() As WaterQualityRating
        Get
            Return Me._WaterQualityRatingMetals
        End Get
        Set(value As WaterQualityRating)
            Me._WaterQualityRatingMetals = value
            Me.OnPropertyChanged("WaterQualityRatingMetals")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("WaterQualityRatingNutrients")>
    Public Property WaterQualityRatingNutrients() As WaterQualityRating
        Get
            Return Me._WaterQualityRatingNutrients
        End Get
        Set(value As WaterQualityRating)
            Me._WaterQualityRatingNutrients = value
            Me.OnPropertyChanged("WaterQualityRatingNutrients")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("WaterQualityRatingPesticides")>
    Public Property WaterQualityRatingPesticides() As WaterQualityRating
        Get
            Return Me._WaterQualityRatingPesticides
        End Get
        Set(value As WaterQualityRating)
            Me._WaterQualityRatingPesticides = value
            Me.OnPropertyChanged("WaterQualityRatingPesticides")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("WaterQualityRatingBacterial")>
    Public Property WaterQualityRatingBacterial() As WaterQualityRating
        Get
            Return Me._WaterQualityRatingBacterial
        End Get
        Set(value As WaterQualityRating)
            Me._WaterQualityRatingBacterial = value
            Me.OnPropertyChanged("WaterQualityRatingBacterial")
        End Set
    End Property

    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    <OriginalNameAttribute("WaterQualityRating")>
    Public Property WaterQualityRating() As WaterQualityRating
        Get
            Return Me._WaterQualityRating
        End Get
        Set(value As WaterQualityRating)
            Me._WaterQualityRating = value
            Me.OnPropertyChanged("WaterQualityRating")
        End Set
    End Property

    ''' <summary>
    ''' Overridable so a derived class can add behavior, but an override must still raise the event
    ''' or every property setter stops notifying listeners.
    ''' </summary>
    <GeneratedCode("Microsoft.OData.Client.Design.T4", "2.4.0")>
    Protected Overridable Sub OnPropertyChanged([property] As String)

        ' RaiseEvent with no subscribed handlers does nothing, so setters work on records nobody
        ' is listening to.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))

    End Sub
End Class

''' <summary>
''' Extension methods to directly query fixed data object collections by key.
''' </summary>
Public Module ExtensionMethods
    ''' <summary>
    ''' Gets a fixed data object by key
    ''' </summary>
    ''' <param name="source">The data source to query for the object.</param>
    ''' <param name="keys">The key dictionary that defines one or more key values.</param>
    ''' <returns>A query object that represents the requested data object by key.</returns>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of LakeSample),
                          keys As Dictionary(Of String, Object)) As LakeSampleSingle
        ' The caller's dictionary supplies both key names and values; they must match the
        ' LakeSample key properties by name, and Dictionary lookups are case-sensitive. The method
        ' only composes a path on the source query and does not contact the service itself.
        Return New LakeSampleSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' Gets a fixed data object by key
    ''' </summary>
    ''' <param name="source">The data source to query for the object.</param>
    ''' <param name="stationNo">Key property</param>
    ''' <param name="sampleDate">Key property</param>
    ''' <returns>A query object that represents the requested data object by key.</returns>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of LakeSample),
                          stationNo As String,
                          sampleDate As DateTimeOffset) As LakeSampleSingle
        ' Typed overload that builds the same dictionary the general overload takes, fixing the
        ' key names so callers cannot misspell them.
        Dim keys As New Dictionary(Of String, Object)()
        keys.Add("StationNo", stationNo)
        ' SampleDate is a DateTimeOffset, so the key value includes its offset, and a sample date
        ' with a different offset is a different key value.
        keys.Add("SampleDate", sampleDate)
        Return New LakeSampleSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' Same as the LakeSample dictionary overload, producing a single RiverSample query from the
    ''' caller's key dictionary.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of RiverSample),
                          keys As Dictionary(Of String, Object)) As RiverSampleSingle
        ' The returned object reuses the source query's context, so it shares that context with
        ' the query it came from.
        Return New RiverSampleSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' River samples use the same two key parts as lake samples, StationNo and SampleDate.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of RiverSample),
                          stationNo As String,
                          sampleDate As DateTimeOffset) As RiverSampleSingle
        ' Adding each name once keeps Dictionary.Add from throwing on a duplicate key.
        Dim keys As New Dictionary(Of String, Object)()
        keys.Add("StationNo", stationNo)
        keys.Add("SampleDate", sampleDate)
        Return New RiverSampleSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' Dictionary form for SampleInventory; the caller must provide both key parts under the
    ''' service's names.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of SampleInventory),
                          keys As Dictionary(Of String, Object)) As SampleInventorySingle
        Return New SampleInventorySingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' SampleInventory is keyed by station and sample matrix code; both arguments are required to
    ''' pick one inventory entry.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of SampleInventory),
                          stationNo As String,
                          sampleMatrixCode As String) As SampleInventorySingle
        ' A Nothing stationNo or sampleMatrixCode is still added to the dictionary, because
        ' Dictionary allows Nothing values; only the key names must be non-null.
        Dim keys As New Dictionary(Of String, Object)()
        keys.Add("StationNo", stationNo)
        keys.Add("SampleMatrixCode", sampleMatrixCode)
        Return New SampleInventorySingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' Dictionary form for Station; a station has a single key part.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of Station),
                          keys As Dictionary(Of String, Object)) As StationSingle
        Return New StationSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' A station is addressed by its number alone, the same value that WaterQualityRecord carries
    ''' in StationNo.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of Station),
                          stationNo As String) As StationSingle
        Dim keys As New Dictionary(Of String, Object)()
        keys.Add("StationNo", stationNo)
        Return New StationSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' Dictionary form for StationType, whose key is an integer TypeCode.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of StationType),
                          keys As Dictionary(Of String, Object)) As StationTypeSingle
        Return New StationTypeSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' The integer argument is boxed into the Object-valued dictionary, so its type is preserved
    ''' when the key string is built.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of StationType),
                          typeCode As Integer) As StationTypeSingle
        Dim keys As New Dictionary(Of String, Object)()
        ' The name TypeCode must match the StationType key property exactly.
        keys.Add("TypeCode", typeCode)
        Return New StationTypeSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' Dictionary form for WaterQualityRating, keyed by its code.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of WaterQualityRating),
                          keys As Dictionary(Of String, Object)) As WaterQualityRatingSingle
        Return New WaterQualityRatingSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' The code passed here is the kind of value stored in a record's rating code fields, such as
    ''' MetalsRatingCode, so those strings can address the related rating directly.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of WaterQualityRating),
                          code As String) As WaterQualityRatingSingle
        Dim keys As New Dictionary(Of String, Object)()
        ' Key name Code must match the WaterQualityRating key property.
        keys.Add("Code", code)
        Return New WaterQualityRatingSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' Dictionary form for WaterQualityRecord; the only key name it can carry is Id, as declared by
    ''' KeyAttribute on the class.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of WaterQualityRecord),
                          keys As Dictionary(Of String, Object)) As WaterQualityRecordSingle
        Return New WaterQualityRecordSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

    ''' <summary>
    ''' Addresses a record by the same Id that CreateWaterQualityRecord sets, for example id 42
    ''' selects the entity with key 42 in the WaterQualityRecords set.
    ''' </summary>
    <Extension()>
    Public Function ByKey(source As DataServiceQuery(Of WaterQualityRecord),
                          id As Integer) As WaterQualityRecordSingle
        Dim keys As New Dictionary(Of String, Object)()
        ' The name Id matches the property named in the class's KeyAttribute.
        keys.Add("Id", id)
        ' GetKeyPath appends the key text to the source query's path, and WaterQualityRecordSingle
        ' wraps that path with the source's context.
        Return New WaterQualityRecordSingle(source.Context, source.GetKeyPath(Serializer.GetKeyString(source.Context, keys)))
    End Function

End Module

End Namespace
