' Maps one row of the dbo.DATASETS table to a LINQ to SQL entity and keeps it and its related rows
' consistent in memory. Scalar columns live in private fields behind properties that raise
' PropertyChanging before and PropertyChanged after a real change, which is how LINQ to SQL change
' tracking sees edits. Child collections are EntitySets whose attach and detach callbacks set each
' child's DATASET back-reference. The three parent references are EntityRefs whose setters also
' copy the parent's key into the matching foreign-key column. A few read-only properties pick
' specific DatasetViews out of DatasetViews by their View's type code.
Option Strict On
Option Explicit On

Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace Metadata
''' <summary>
''' The table mapping lets a DataContext query and save instances as dbo.DATASETS rows. Because
''' every mapped member names a Storage field, LINQ to SQL fills those fields directly when it loads
''' a row, so the change checks in the setters below only run for edits made by application code.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DATASETS")> _
Public Class Dataset
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' A single shared instance is raised for every pending change and carries no property name, so
	''' a PropertyChanging handler cannot tell from it which property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Filled by the database identity on insert and read back after SubmitChanges because of the
    ''' AutoSync setting on DATASET_ID.
    ''' </summary>
    Private _DATASET_ID As Integer
    Private _TITLE As String
    Private _ABSTRACT As String
    Private _ORIGINATING_DATA_SOURCE As String
    Private _ORIGINATING_DATA_SOURCE_CONTACT As String
    ''' <summary>
    ''' The non-nullable Date fields start at the default Date value on a new instance, and nothing
    ''' in this class sets them, so callers must assign each of them before saving to their NOT NULL
    ''' columns.
    ''' </summary>
    Private _PROVISION_DATE As Date
    ''' <summary>
    ''' The nullable dates map to columns that allow NULL; Nothing here is stored as NULL.
    ''' </summary>
    Private _CREATION_DATE As Date?
    Private _PUBLICATION_DATE As Date?
    Private _DATA_VALIDATOR As String
    Private _DATA_VALIDATED_DATE As Date
    Private _DATA_PERIOD_START_DATE As Date
    Private _DATA_PERIOD_END_DATE As Date?
    Private _USAGE_CONSIDERATIONS As String
    Private _REPORTING_SOURCE_NUMBER As String
    Private _URL As String
    Private _SET_NUMBER As String
    ''' <summary>
    ''' Both flags start as False on a new instance and map to NOT NULL bit columns.
    ''' </summary>
    Private _IS_SEARCHABLE_FLAG As Boolean
    Private _IS_LARGE_DATASET_FLAG As Boolean
    ''' <summary>
    ''' FILE_TYPE_CODE, UPDATE_FREQUENCY_CODE and REPORTING_SOURCE_ID are the foreign-key columns
    ''' behind _FileType, _UpdateFrequency and _ReportingSource, and the navigation setters
    ''' overwrite them.
    ''' </summary>
    Private _FILE_TYPE_CODE As String
    Private _UPDATE_FREQUENCY_CODE As String
    Private _REPORTING_SOURCE_ID As Integer?
    Private _CREATE_TIMESTAMP As Date
    Private _CREATE_USERID As String
    Private _UPDATE_TIMESTAMP As Date?
    Private _UPDATE_USERID As String

    ''' <summary>
    ''' Each EntitySet below holds the child rows whose key matches DATASET_ID; the constructor
    ''' creates each one with this class's attach and detach callbacks, and the setters keep that
    ''' same instance.
    ''' </summary>
    Private _DatasetKeywords As EntitySet(Of DatasetKeyword)

    Private _DatasetLinks As EntitySet(Of DatasetLink)

    Private _RelatedDatasets As EntitySet(Of RelatedDataset)

    Private _DatasetMunicipalAreas As EntitySet(Of DatasetMunicipalArea)

    Private _DatasetRegions As EntitySet(Of DatasetRegion)

    Private _DatasetViews As EntitySet(Of DatasetView)

    Private _DATASETS_PARTNER_LOGOS_ICONS_X_REFs As EntitySet(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF)

    Private _DATASETS_ATTACHMENTs As EntitySet(Of DATASETS_ATTACHMENT)

    Private _DATASET_CATEGORies As EntitySet(Of DATASET_CATEGORy)

    Private _DATASETS_REGION_CODES_X_REFs As EntitySet(Of DATASETS_REGION_CODES_X_REF)

    Private _DATASETS_SITES_X_REFs As EntitySet(Of DATASETS_SITES_X_REF)

    ''' <summary>
    ''' The EntityRefs hold the parent rows this dataset points to. Until one is loaded or assigned,
    ''' its HasLoadedOrAssignedValue is False, which is what lets the matching foreign-key column be
    ''' set directly.
    ''' </summary>
    Private _FileType As EntityRef(Of FileType)

    Private _UpdateFrequency As EntityRef(Of UpdateFrequency)

    Private _ReportingSource As EntityRef(Of ReportingSource)

    ''' <summary>
    ''' Returns the first DatasetView whose View has the type code GRIDDIS, or Nothing if there is
    ''' none. Enumerating DatasetViews loads the set on first use, and each candidate must have a
    ''' non-null View, since dv.View is dereferenced for every element until a match is found.
    ''' </summary>
    Public ReadOnly Property GridDisplayView() As DatasetView
        Get
            Return Me.DatasetViews.FirstOrDefault(Function(dv) dv.View.ViewTypeCode = "GRIDDIS")
        End Get
    End Property

    ''' <summary>
    ''' Same lookup as GridDisplayView with the type code DOWNLOAD. If several views share the code,
    ''' the one that comes first in the set's current order is returned.
    ''' </summary>
    Public ReadOnly Property DownloadView() As DatasetView
        Get
            Return Me.DatasetViews.FirstOrDefault(Function(dv) dv.View.ViewTypeCode = "DOWNLOAD")
        End Get
    End Property

    ''' <summary>
    ''' Returns every CHART view sorted by ascending Order, as a new List on each call, so changing
    ''' the returned list does not change DatasetViews. For example, chart views with Order 3, 1 and
    ''' 2 come back as 1, 2, 3; views with equal Order keep their relative set order because LINQ to
    ''' Objects OrderBy is stable.
    ''' </summary>
    Public ReadOnly Property ChartViews() As List(Of DatasetView)
        Get
            Return Me.DatasetViews.Where(Function(dv) dv.View.ViewTypeCode = "CHART").OrderBy(Function(dv) dv.Order).ToList
        End Get
    End Property

    ''' <summary>
    ''' Same single-view lookup with the type code PDFDOWN. The code is matched with the VB =
    ''' operator, so the comparison follows the project's Option Compare setting.
    ''' </summary>
    Public ReadOnly Property PDFDownloadView() As DatasetView
        Get
            Return Me.DatasetViews.FirstOrDefault(Function(dv) dv.View.ViewTypeCode = "PDFDOWN")
        End Get
    End Property

    ''' <summary>
    ''' Same single-view lookup with the type code FORMFILTER. Nothing means the dataset has no view
    ''' of that type.
    ''' </summary>
    Public ReadOnly Property FormFilterView() As DatasetView
        Get
            Return Me.DatasetViews.FirstOrDefault(Function(dv) dv.View.ViewTypeCode = "FORMFILTER")
        End Get
    End Property

    ''' <summary>
    ''' Every association field has to exist before any property touches it. The EntitySets are
    ''' bound here to their callbacks once and are never replaced afterwards, because the collection
    ''' setters call Assign on them rather than swapping the field.
    ''' </summary>
    Public Sub New()
        Me._DatasetKeywords = New EntitySet(Of DatasetKeyword)(AddressOf Me.attach_DatasetKeywords, AddressOf Me.detach_DatasetKeywords)
        Me._DatasetLinks = New EntitySet(Of DatasetLink)(AddressOf Me.attach_DatasetLinks, AddressOf Me.detach_DatasetLinks)
        Me._RelatedDatasets = New EntitySet(Of RelatedDataset)(AddressOf Me.attach_RelatedDatasets, AddressOf Me.detach_RelatedDatasets)
        Me._DatasetMunicipalAreas = New EntitySet(Of DatasetMunicipalArea)(AddressOf Me.attach_DatasetMunicipalAreas, AddressOf Me.detach_DatasetMunicipalAreas)
        Me._DatasetRegions = New EntitySet(Of DatasetRegion)(AddressOf Me.attach_DatasetRegions, AddressOf Me.detach_DatasetRegions)
        Me._DatasetViews = New EntitySet(Of DatasetView)(AddressOf Me.attach_DatasetViews, AddressOf Me.detach_DatasetViews)
        Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFs = New EntitySet(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF)(AddressOf Me.attach_DATASETS_PARTNER_LOGOS_ICONS_X_REFs, AddressOf Me.detach_DATASETS_PARTNER_LOGOS_ICONS_X_REFs)
        Me._DATASETS_ATTACHMENTs = New EntitySet(Of DATASETS_ATTACHMENT)(AddressOf Me.attach_DATASETS_ATTACHMENTs, AddressOf Me.detach_DATASETS_ATTACHMENTs)
        Me._DATASET_CATEGORies = New EntitySet(Of DATASET_CATEGORy)(AddressOf Me.attach_DATASET_CATEGORies, AddressOf Me.detach_DATASET_CATEGORies)
        Me._DATASETS_REGION_CODES_X_REFs = New EntitySet(Of DATASETS_REGION_CODES_X_REF)(AddressOf Me.attach_DATASETS_REGION_CODES_X_REFs, AddressOf Me.detach_DATASETS_REGION_CODES_X_REFs)
        Me._DATASETS_SITES_X_REFs = New EntitySet(Of DATASETS_SITES_X_REF)(AddressOf Me.attach_DATASETS_SITES_X_REFs, AddressOf Me.detach_DATASETS_SITES_X_REFs)
        ' New EntityRefs start with no loaded or assigned value, so the foreign-key columns can
        ' still be set directly on a fresh Dataset until its parent is read or assigned.
        Me._FileType = New EntityRef(Of FileType)
        Me._UpdateFrequency = New EntityRef(Of UpdateFrequency)
        Me._ReportingSource = New EntityRef(Of ReportingSource)
    End Sub

    ''' <summary>
    ''' Primary key produced by the database identity. AutoSync OnInsert copies the generated value
    ''' into this property after the row is inserted, so a new Dataset keeps its default key of 0
    ''' until SubmitChanges succeeds.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATASET_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property DATASET_ID() As Integer
        Get
            Return Me._DATASET_ID
        End Get
        Set(value As Integer)
            ' Events are raised only when the value really changes, so assigning the current value
            ' again leaves the entity unmarked by change tracking.
            If ((Me._DATASET_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DATASET_ID = value
                Me.SendPropertyChanged("DATASET_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column is NVarChar(150) NOT NULL, but the setter checks neither length nor Nothing; any
    ''' such limit is enforced only when the row reaches the database.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TITLE", DbType:="NVarChar(150) NOT NULL", CanBeNull:=False)> _
    Public Property TITLE() As String
        Get
            Return Me._TITLE
        End Get
        Set(value As String)
            ' The shared String.Equals accepts Nothing on either side. Nothing equals Nothing, but
            ' Nothing does not equal an empty string, so switching between the two counts as a
            ' change and raises both events.
            If (String.Equals(Me._TITLE, value) = False) Then
                Me.SendPropertyChanging()
                Me._TITLE = value
                Me.SendPropertyChanged("TITLE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The same setter pattern covers every string column: compare, raise PropertyChanging, store,
    ''' raise PropertyChanged with the property's own name.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ABSTRACT", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=False)> _
    Public Property ABSTRACT() As String
        Get
            Return Me._ABSTRACT
        End Get
        Set(value As String)
            If (String.Equals(Me._ABSTRACT, value) = False) Then
                Me.SendPropertyChanging()
                Me._ABSTRACT = value
                Me.SendPropertyChanged("ABSTRACT")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORIGINATING_DATA_SOURCE", DbType:="NVarChar(256)")> _
    Public Property ORIGINATING_DATA_SOURCE() As String
        Get
            Return Me._ORIGINATING_DATA_SOURCE
        End Get
        Set(value As String)
            If (String.Equals(Me._ORIGINATING_DATA_SOURCE, value) = False) Then
                Me.SendPropertyChanging()
                Me._ORIGINATING_DATA_SOURCE = value
                Me.SendPropertyChanged("ORIGINATING_DATA_SOURCE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORIGINATING_DATA_SOURCE_CONTACT", DbType:="NVarChar(512)")> _
    Public Property ORIGINATING_DATA_SOURCE_CONTACT() As String
        Get
            Return Me._ORIGINATING_DATA_SOURCE_CONTACT
        End Get
        Set(value As String)
            If (String.Equals(Me._ORIGINATING_DATA_SOURCE_CONTACT, value) = False) Then
                Me.SendPropertyChanging()
                Me._ORIGINATING_DATA_SOURCE_CONTACT = value
                Me.SendPropertyChanged("ORIGINATING_DATA_SOURCE_CONTACT")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PROVISION_DATE", DbType:="DateTime NOT NULL")> _
    Public Property PROVISION_DATE() As Date
        Get
            Return Me._PROVISION_DATE
        End Get
        Set(value As Date)
            ' The Date = comparison compares the tick values only, so two values that differ just
            ' in DateTimeKind are treated as equal and no change is raised.
            If ((Me._PROVISION_DATE = value) = False) Then
                Me.SendPropertyChanging()
                Me._PROVISION_DATE = value
                Me.SendPropertyChanged("PROVISION_DATE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATION_DATE", DbType:="DateTime")> _
    Public Property CREATION_DATE() As Date?
        Get
            Return Me._CREATION_DATE
        End Get
        Set(value As Date?)
            ' Nullable Equals treats two Nothing values as equal and Nothing against any date as
            ' unequal. Setting Nothing over an existing date therefore raises both events and
            ' stores NULL.
            If (Me._CREATION_DATE.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._CREATION_DATE = value
                Me.SendPropertyChanged("CREATION_DATE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PUBLICATION_DATE", DbType:="DateTime")> _
    Public Property PUBLICATION_DATE() As Date?
        Get
            Return Me._PUBLICATION_DATE
        End Get
        Set(value As Date?)
            If (Me._PUBLICATION_DATE.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._PUBLICATION_DATE = value
                Me.SendPropertyChanged("PUBLICATION_DATE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DATA_VALIDATOR maps to a NOT NULL column even though the type is a plain String.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATA_VALIDATOR", DbType:="NVarChar(256) NOT NULL", CanBeNull:=False)> _
    Public Property DATA_VALIDATOR() As String
        Get
            Return Me._DATA_VALIDATOR
        End Get
        Set(value As String)
            If (String.Equals(Me._DATA_VALIDATOR, value) = False) Then
                Me.SendPropertyChanging()
                Me._DATA_VALIDATOR = value
                Me.SendPropertyChanged("DATA_VALIDATOR")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATA_VALIDATED_DATE", DbType:="DateTime NOT NULL")> _
    Public Property DATA_VALIDATED_DATE() As Date
        Get
            Return Me._DATA_VALIDATED_DATE
        End Get
        Set(value As Date)
            If ((Me._DATA_VALIDATED_DATE = value) = False) Then
                Me.SendPropertyChanging()
                Me._DATA_VALIDATED_DATE = value
                Me.SendPropertyChanged("DATA_VALIDATED_DATE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATA_PERIOD_START_DATE", DbType:="DateTime NOT NULL")> _
    Public Property DATA_PERIOD_START_DATE() As Date
        Get
            Return Me._DATA_PERIOD_START_DATE
        End Get
        Set(value As Date)
            If ((Me._DATA_PERIOD_START_DATE = value) = False) Then
                Me.SendPropertyChanging()
                Me._DATA_PERIOD_START_DATE = value
                Me.SendPropertyChanged("DATA_PERIOD_START_DATE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATA_PERIOD_END_DATE", DbType:="DateTime")> _
    Public Property DATA_PERIOD_END_DATE() As Date?
        Get
            Return Me._DATA_PERIOD_END_DATE
        End Get
        Set(value As Date?)
            ' DATA_PERIOD_END_DATE may be Nothing while DATA_PERIOD_START_DATE cannot; this class
            ' does not check that the end date comes after the start date.
            If (Me._DATA_PERIOD_END_DATE.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._DATA_PERIOD_END_DATE = value
                Me.SendPropertyChanged("DATA_PERIOD_END_DATE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USAGE_CONSIDERATIONS", DbType:="NVarChar(MAX)")> _
    Public Property USAGE_CONSIDERATIONS() As String
        Get
            Return Me._USAGE_CONSIDERATIONS
        End Get
        Set(value As String)
            If (String.Equals(Me._USAGE_CONSIDERATIONS, value) = False) Then
                Me.SendPropertyChanging()
                Me._USAGE_CONSIDERATIONS = value
                Me.SendPropertyChanged("USAGE_CONSIDERATIONS")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REPORTING_SOURCE_NUMBER", DbType:="NVarChar(256)")> _
    Public Property REPORTING_SOURCE_NUMBER() As String
        Get
            Return Me._REPORTING_SOURCE_NUMBER
        End Get
        Set(value As String)
            If (String.Equals(Me._REPORTING_SOURCE_NUMBER, value) = False) Then
                Me.SendPropertyChanging()
                Me._REPORTING_SOURCE_NUMBER = value
                Me.SendPropertyChanged("REPORTING_SOURCE_NUMBER")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_URL", DbType:="NVarChar(512)")> _
    Public Property URL() As String
        Get
            Return Me._URL
        End Get
        Set(value As String)
            If (String.Equals(Me._URL, value) = False) Then
                Me.SendPropertyChanging()
                Me._URL = value
                Me.SendPropertyChanged("URL")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SET_NUMBER", DbType:="NVarChar(10)")> _
    Public Property SET_NUMBER() As String
        Get
            Return Me._SET_NUMBER
        End Get
        Set(value As String)
            If (String.Equals(Me._SET_NUMBER, value) = False) Then
                Me.SendPropertyChanging()
                Me._SET_NUMBER = value
                Me.SendPropertyChanged("SET_NUMBER")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Plain Boolean fields never hold Nothing, so the = comparison is enough to detect a change.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IS_SEARCHABLE_FLAG", DbType:="Bit NOT NULL")> _
    Public Property IS_SEARCHABLE_FLAG() As Boolean
        Get
            Return Me._IS_SEARCHABLE_FLAG
        End Get
        Set(value As Boolean)
            If ((Me._IS_SEARCHABLE_FLAG = value) = False) Then
                Me.SendPropertyChanging()
                Me._IS_SEARCHABLE_FLAG = value
                Me.SendPropertyChanged("IS_SEARCHABLE_FLAG")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IS_LARGE_DATASET_FLAG", DbType:="Bit NOT NULL")> _
    Public Property IS_LARGE_DATASET_FLAG() As Boolean
        Get
            Return Me._IS_LARGE_DATASET_FLAG
        End Get
        Set(value As Boolean)
            If ((Me._IS_LARGE_DATASET_FLAG = value) = False) Then
                Me.SendPropertyChanging()
                Me._IS_LARGE_DATASET_FLAG = value
                Me.SendPropertyChanged("IS_LARGE_DATASET_FLAG")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The string foreign key to FileType; FileType.FileTypeCode is the matching column on the
    ''' other side.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FILE_TYPE_CODE", DbType:="NVarChar(10) NOT NULL", CanBeNull:=False)> _
    Public Property FILE_TYPE_CODE() As String
        Get
            Return Me._FILE_TYPE_CODE
        End Get
        Set(value As String)
            If (String.Equals(Me._FILE_TYPE_CODE, value) = False) Then
                ' Once the FileType reference has been loaded or assigned, the code can no longer
                ' be changed directly, so the column and the reference cannot disagree. Reading
                ' FileType loads the reference when deferred loading applies, and any later direct
                ' assignment of a different code then throws; change the FileType property
                ' instead.
                If Me._FileType.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._FILE_TYPE_CODE = value
                Me.SendPropertyChanged("FILE_TYPE_CODE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' UPDATE_FREQUENCY_CODE is limited by the same rule as FILE_TYPE_CODE, here checked against
    ''' the UpdateFrequency reference.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_FREQUENCY_CODE", DbType:="NVarChar(5) NOT NULL", CanBeNull:=False)> _
    Public Property UPDATE_FREQUENCY_CODE() As String
        Get
            Return Me._UPDATE_FREQUENCY_CODE
        End Get
        Set(value As String)
            If (String.Equals(Me._UPDATE_FREQUENCY_CODE, value) = False) Then
                ' The exception is thrown before any event is raised, so a rejected assignment
                ' leaves both the field and change tracking untouched.
                If Me._UpdateFrequency.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._UPDATE_FREQUENCY_CODE = value
                Me.SendPropertyChanged("UPDATE_FREQUENCY_CODE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The only nullable foreign key, so a dataset may have no ReportingSource. Nullable Equals
    ''' decides whether a change happened, so Nothing to 5 and 5 to Nothing both count as changes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REPORTING_SOURCE_ID", DbType:="Int")> _
    Public Property REPORTING_SOURCE_ID() As Integer?
        Get
            Return Me._REPORTING_SOURCE_ID
        End Get
        Set(value As Integer?)
            If (Me._REPORTING_SOURCE_ID.Equals(value) = False) Then
                ' The ReportingSource reference wins over the raw ID once it has been loaded or
                ' assigned.
                If Me._ReportingSource.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._REPORTING_SOURCE_ID = value
                Me.SendPropertyChanged("REPORTING_SOURCE_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Audit columns are plain properties; nothing in this class fills CREATE_TIMESTAMP or
    ''' CREATE_USERID, so the code that creates a Dataset must set them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_TIMESTAMP", DbType:="DateTime NOT NULL")> _
    Public Property CREATE_TIMESTAMP() As Date
        Get
            Return Me._CREATE_TIMESTAMP
        End Get
        Set(value As Date)
            If ((Me._CREATE_TIMESTAMP = value) = False) Then
                Me.SendPropertyChanging()
                Me._CREATE_TIMESTAMP = value
                Me.SendPropertyChanged("CREATE_TIMESTAMP")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_USERID", DbType:="NVarChar(128) NOT NULL", CanBeNull:=False)> _
    Public Property CREATE_USERID() As String
        Get
            Return Me._CREATE_USERID
        End Get
        Set(value As String)
            If (String.Equals(Me._CREATE_USERID, value) = False) Then
                Me.SendPropertyChanging()
                Me._CREATE_USERID = value
                Me.SendPropertyChanged("CREATE_USERID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' UPDATE_TIMESTAMP and UPDATE_USERID may stay Nothing for a row that has never been updated.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_TIMESTAMP", DbType:="DateTime")> _
    Public Property UPDATE_TIMESTAMP() As Date?
        Get
            Return Me._UPDATE_TIMESTAMP
        End Get
        Set(value As Date?)
            If (Me._UPDATE_TIMESTAMP.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._UPDATE_TIMESTAMP = value
                Me.SendPropertyChanged("UPDATE_TIMESTAMP")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_USERID", DbType:="NVarChar(128)")> _
    Public Property UPDATE_USERID() As String
        Get
            Return Me._UPDATE_USERID
        End Get
        Set(value As String)
            If (String.Equals(Me._UPDATE_USERID, value) = False) Then
                Me.SendPropertyChanging()
                Me._UPDATE_USERID = value
                Me.SendPropertyChanged("UPDATE_USERID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Links this row's DATASET_ID to the DatasetID column of the keyword rows; the child-side key
    ''' names differ across the associations, so check OtherKey when adding one.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DatasetKeyword", Storage:="_DatasetKeywords", ThisKey:="DATASET_ID", OtherKey:="DatasetID")> _
    Public Property DatasetKeywords() As EntitySet(Of DatasetKeyword)
        Get
            Return Me._DatasetKeywords
        End Get
        Set(value As EntitySet(Of DatasetKeyword))
            ' Assign replaces the contents of the existing EntitySet with the given items instead
            ' of replacing the field, which keeps the attach and detach callbacks from the
            ' constructor in force.
            Me._DatasetKeywords.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DatasetLink", Storage:="_DatasetLinks", ThisKey:="DATASET_ID", OtherKey:="DatasetID")> _
    Public Property DatasetLinks() As EntitySet(Of DatasetLink)
        Get
            Return Me._DatasetLinks
        End Get
        Set(value As EntitySet(Of DatasetLink))
            Me._DatasetLinks.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_RelatedDataset", Storage:="_RelatedDatasets", ThisKey:="DATASET_ID", OtherKey:="DatasetID")> _
    Public Property RelatedDatasets() As EntitySet(Of RelatedDataset)
        Get
            Return Me._RelatedDatasets
        End Get
        Set(value As EntitySet(Of RelatedDataset))
            Me._RelatedDatasets.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DatasetMunicipalArea", Storage:="_DatasetMunicipalAreas", ThisKey:="DATASET_ID", OtherKey:="DatasetID")> _
    Public Property DatasetMunicipalAreas() As EntitySet(Of DatasetMunicipalArea)
        Get
            Return Me._DatasetMunicipalAreas
        End Get
        Set(value As EntitySet(Of DatasetMunicipalArea))
            Me._DatasetMunicipalAreas.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DatasetRegion", Storage:="_DatasetRegions", ThisKey:="DATASET_ID", OtherKey:="DatasetID")> _
    Public Property DatasetRegions() As EntitySet(Of DatasetRegion)
        Get
            Return Me._DatasetRegions
        End Get
        Set(value As EntitySet(Of DatasetRegion))
            Me._DatasetRegions.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' All five view properties above read this set, so its contents decide what they return.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DatasetView", Storage:="_DatasetViews", ThisKey:="DATASET_ID", OtherKey:="DatasetID")> _
    Public Property DatasetViews() As EntitySet(Of DatasetView)
        Get
            Return Me._DatasetViews
        End Get
        Set(value As EntitySet(Of DatasetView))
            Me._DatasetViews.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' The cross-reference and attachment associations use DATASET_ID on both sides, unlike the
    ''' DatasetID key used by the earlier child sets.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DATASETS_PARTNER_LOGOS_ICONS_X_REF", Storage:="_DATASETS_PARTNER_LOGOS_ICONS_X_REFs", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID")> _
    Public Property DATASETS_PARTNER_LOGOS_ICONS_X_REFs() As EntitySet(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF)
        Get
            Return Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFs
        End Get
        Set(value As EntitySet(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF))
            Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFs.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DATASETS_ATTACHMENT", Storage:="_DATASETS_ATTACHMENTs", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID")> _
    Public Property DATASETS_ATTACHMENTs() As EntitySet(Of DATASETS_ATTACHMENT)
        Get
            Return Me._DATASETS_ATTACHMENTs
        End Get
        Set(value As EntitySet(Of DATASETS_ATTACHMENT))
            Me._DATASETS_ATTACHMENTs.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' DATASET_CATEGORies follows the same DATASET_ID to DATASET_ID mapping as the other
    ''' cross-reference sets.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DATASET_CATEGORy", Storage:="_DATASET_CATEGORies", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID")> _
    Public Property DATASET_CATEGORies() As EntitySet(Of DATASET_CATEGORy)
        Get
            Return Me._DATASET_CATEGORies
        End Get
        Set(value As EntitySet(Of DATASET_CATEGORy))
            Me._DATASET_CATEGORies.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DATASETS_REGION_CODES_X_REF", Storage:="_DATASETS_REGION_CODES_X_REFs", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID")> _
    Public Property DATASETS_REGION_CODES_X_REFs() As EntitySet(Of DATASETS_REGION_CODES_X_REF)
        Get
            Return Me._DATASETS_REGION_CODES_X_REFs
        End Get
        Set(value As EntitySet(Of DATASETS_REGION_CODES_X_REF))
            Me._DATASETS_REGION_CODES_X_REFs.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DATASETS_SITES_X_REF", Storage:="_DATASETS_SITES_X_REFs", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID")> _
    Public Property DATASETS_SITES_X_REFs() As EntitySet(Of DATASETS_SITES_X_REF)
        Get
            Return Me._DATASETS_SITES_X_REFs
        End Get
        Set(value As EntitySet(Of DATASETS_SITES_X_REF))
            Me._DATASETS_SITES_X_REFs.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' The navigation side of FILE_TYPE_CODE. IsForeignKey marks this row as the dependent side,
    ''' whose column holds the parent's key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="FileType_DATASET", Storage:="_FileType", ThisKey:="FILE_TYPE_CODE", OtherKey:="FileTypeCode", IsForeignKey:=True)> _
    Public Property FileType() As FileType
        Get
            Return Me._FileType.Entity
        End Get
        Set(value As FileType)
            Dim previousValue As FileType = Me._FileType.Entity
            ' The setter proceeds if the entity differs or if the reference has never been loaded
            ' or assigned. On a fresh Dataset, even assigning Nothing goes through and marks the
            ' reference as assigned.
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._FileType.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The old parent is detached first: Entity is cleared before Remove, so if the
                ' removal calls back into this setter with Nothing, the equality check finds
                ' nothing to change and returns.
                If (previousValue IsNot Nothing) Then
                    Me._FileType.Entity = Nothing
                    previousValue.DATASETs.Remove(Me)
                End If
                ' Only after the old link is gone is the new entity stored and this dataset added
                ' to its DATASETs collection, so both sides point at the same parent.
                Me._FileType.Entity = value
                If (value IsNot Nothing) Then
                    value.DATASETs.Add(Me)
                    ' Copies the parent's key into the column field directly, bypassing
                    ' FILE_TYPE_CODE and its exception, which would fire now that the reference
                    ' has been assigned. Assigning a FileType whose FileTypeCode is "A1" leaves
                    ' _FILE_TYPE_CODE as "A1".
                    Me._FILE_TYPE_CODE = value.FileTypeCode
                Else
                    ' Clearing the reference also clears the stored code.
                    Me._FILE_TYPE_CODE = Nothing
                End If
                ' Only the navigation property's name is reported; no separate PropertyChanged is
                ' raised for FILE_TYPE_CODE even though its field changed.
                Me.SendPropertyChanged("FileType")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="UpdateFrequency_DATASET", Storage:="_UpdateFrequency", ThisKey:="UPDATE_FREQUENCY_CODE", OtherKey:="UpdateFrequencyCode", IsForeignKey:=True)> _
    Public Property UpdateFrequency() As UpdateFrequency
        Get
            Return Me._UpdateFrequency.Entity
        End Get
        Set(value As UpdateFrequency)
            ' UpdateFrequency follows the same detach, assign, attach and copy-key sequence as
            ' FileType.
            Dim previousValue As UpdateFrequency = Me._UpdateFrequency.Entity
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._UpdateFrequency.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (previousValue IsNot Nothing) Then
                    Me._UpdateFrequency.Entity = Nothing
                    previousValue.DATASETs.Remove(Me)
                End If
                Me._UpdateFrequency.Entity = value
                If (value IsNot Nothing) Then
                    value.DATASETs.Add(Me)
                    ' The new parent's UpdateFrequencyCode becomes this row's
                    ' UPDATE_FREQUENCY_CODE without going through that property's guard.
                    Me._UPDATE_FREQUENCY_CODE = value.UpdateFrequencyCode
                Else
                    Me._UPDATE_FREQUENCY_CODE = Nothing
                End If
                Me.SendPropertyChanged("UpdateFrequency")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReportingSource_DATASET", Storage:="_ReportingSource", ThisKey:="REPORTING_SOURCE_ID", OtherKey:="ReportingSourceID", IsForeignKey:=True)> _
    Public Property ReportingSource() As ReportingSource
        Get
            Return Me._ReportingSource.Entity
        End Get
        Set(value As ReportingSource)
            ' ReportingSource uses the same sequence, with an integer key that may be Nothing.
            Dim previousValue As ReportingSource = Me._ReportingSource.Entity
            If ((Object.Equals(previousValue, value) = False) OrElse (Me._ReportingSource.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (previousValue IsNot Nothing) Then
                    Me._ReportingSource.Entity = Nothing
                    previousValue.DATASETs.Remove(Me)
                End If
                Me._ReportingSource.Entity = value
                If (value IsNot Nothing) Then
                    value.DATASETs.Add(Me)
                    ' With a ReportingSource whose ReportingSourceID is 7, _REPORTING_SOURCE_ID
                    ' becomes 7; assigning Nothing instead stores Nothing, which maps to a NULL
                    ' column value.
                    Me._REPORTING_SOURCE_ID = value.ReportingSourceID
                Else
                    Me._REPORTING_SOURCE_ID = Nothing
                End If
                ' As with the other references, only the navigation property's name is announced.
                Me.SendPropertyChanged("ReportingSource")
            End If
        End Set
    End Property

    ''' <summary>
    ''' PropertyChanging is the event LINQ to SQL change tracking listens to; raising it before the
    ''' first edit lets the tracker record the entity as modified.
    ''' </summary>
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raised once before each real edit and before every child attach or detach. It does nothing
    ''' when no handler is attached, for example when the entity is not tracked by any DataContext.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike SendPropertyChanging, a new args object carrying the property name is created on each
    ''' call, so handlers know which property changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing) = False) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Called by the DatasetKeywords EntitySet when a keyword is added. It marks this dataset as
    ''' changing, then points the child's DATASET reference here so both ends of the association
    ''' agree.
    ''' </summary>
    Private Sub attach_DatasetKeywords(entity As DatasetKeyword)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    ''' <summary>
    ''' Called when a keyword is removed from the set; clearing the child's DATASET reference keeps
    ''' the child from still pointing at this dataset.
    ''' </summary>
    Private Sub detach_DatasetKeywords(entity As DatasetKeyword)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    ''' <summary>
    ''' The remaining attach and detach pairs follow the same pattern for their own child sets:
    ''' raise PropertyChanging on this dataset, then set or clear the child's DATASET.
    ''' </summary>
    Private Sub attach_DatasetLinks(entity As DatasetLink)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_DatasetLinks(entity As DatasetLink)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    Private Sub attach_RelatedDatasets(entity As RelatedDataset)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_RelatedDatasets(entity As RelatedDataset)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    Private Sub attach_DatasetMunicipalAreas(entity As DatasetMunicipalArea)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_DatasetMunicipalAreas(entity As DatasetMunicipalArea)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    Private Sub attach_DatasetRegions(entity As DatasetRegion)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_DatasetRegions(entity As DatasetRegion)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    ''' <summary>
    ''' Attaching a view changes what GridDisplayView, DownloadView, ChartViews, PDFDownloadView and
    ''' FormFilterView return, because they all search DatasetViews.
    ''' </summary>
    Private Sub attach_DatasetViews(entity As DatasetView)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_DatasetViews(entity As DatasetView)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    Private Sub attach_DATASETS_PARTNER_LOGOS_ICONS_X_REFs(entity As DATASETS_PARTNER_LOGOS_ICONS_X_REF)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_DATASETS_PARTNER_LOGOS_ICONS_X_REFs(entity As DATASETS_PARTNER_LOGOS_ICONS_X_REF)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    Private Sub attach_DATASETS_ATTACHMENTs(entity As DATASETS_ATTACHMENT)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_DATASETS_ATTACHMENTs(entity As DATASETS_ATTACHMENT)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    Private Sub attach_DATASET_CATEGORies(entity As DATASET_CATEGORy)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_DATASET_CATEGORies(entity As DATASET_CATEGORy)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    Private Sub attach_DATASETS_REGION_CODES_X_REFs(entity As DATASETS_REGION_CODES_X_REF)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    Private Sub detach_DATASETS_REGION_CODES_X_REFs(entity As DATASETS_REGION_CODES_X_REF)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub

    ''' <summary>
    ''' Sets the DATASET reference on a sites cross-reference row as it joins DATASETS_SITES_X_REFs.
    ''' </summary>
    Private Sub attach_DATASETS_SITES_X_REFs(entity As DATASETS_SITES_X_REF)
        Me.SendPropertyChanging()
        entity.DATASET = Me
    End Sub

    ''' <summary>
    ''' Clears that reference when the row leaves the set, mirroring the attach callback above.
    ''' </summary>
    Private Sub detach_DATASETS_SITES_X_REFs(entity As DATASETS_SITES_X_REF)
        Me.SendPropertyChanging()
        entity.DATASET = Nothing
    End Sub


End Class

End Namespace
