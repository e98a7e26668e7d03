Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Reflection


Namespace Metadata
    
    <System.Data.Linq.Mapping.DatabaseAttribute(Name:="ENV_OSIP")>  _
    Public Class MetadataDataContext
        Inherits System.Data.Linq.DataContext
        
        Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource()
        
        Public Sub New()
            MyBase.New(NewConnection(Global.System.Configuration.ConfigurationManager.ConnectionStrings("CaltaTo.Environment.OSIP.DataLibrary.Data.My.MySettings.ENV_OSIPConnectionString")), mappingSource)
        End Sub
        
        ' The connection comes from the provider the connection string names (System.Data.SqlClient gives a SqlConnection).
        Private Shared Function NewConnection(ByVal settings As Global.System.Configuration.ConnectionStringSettings) As System.Data.IDbConnection
            NewConnection = Global.System.Data.Common.DbProviderFactories.GetFactory(settings.ProviderName).CreateConnection()
            NewConnection.ConnectionString = settings.ConnectionString
        End Function
        
        Public Sub New(ByVal connection As String)
            MyBase.New(connection, mappingSource)
        End Sub
        
        Public Sub New(ByVal connection As System.Data.IDbConnection)
            MyBase.New(connection, mappingSource)
        End Sub
        
        Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
            MyBase.New(connection, mappingSource)
        End Sub
        
        Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
            MyBase.New(connection, mappingSource)
        End Sub
        
        Public ReadOnly Property Views() As System.Data.Linq.Table(Of View)
            Get
                Return Me.GetTable(Of View)
            End Get
        End Property
        
        Public ReadOnly Property DatasetKeywords() As System.Data.Linq.Table(Of DatasetKeyword)
            Get
                Return Me.GetTable(Of DatasetKeyword)
            End Get
        End Property
        
        Public ReadOnly Property DatasetLinks() As System.Data.Linq.Table(Of DatasetLink)
            Get
                Return Me.GetTable(Of DatasetLink)
            End Get
        End Property
        
        Public ReadOnly Property FileTypes() As System.Data.Linq.Table(Of FileType)
            Get
                Return Me.GetTable(Of FileType)
            End Get
        End Property
        
        Public ReadOnly Property Keywords() As System.Data.Linq.Table(Of Keyword)
            Get
                Return Me.GetTable(Of Keyword)
            End Get
        End Property
        
        Public ReadOnly Property Links() As System.Data.Linq.Table(Of Link)
            Get
                Return Me.GetTable(Of Link)
            End Get
        End Property
        
        Public ReadOnly Property RelatedDatasets() As System.Data.Linq.Table(Of RelatedDataset)
            Get
                Return Me.GetTable(Of RelatedDataset)
            End Get
        End Property
        
        Public ReadOnly Property UpdateFrequencies() As System.Data.Linq.Table(Of UpdateFrequency)
            Get
                Return Me.GetTable(Of UpdateFrequency)
            End Get
        End Property
        
        Public ReadOnly Property ViewFilters() As System.Data.Linq.Table(Of ViewFilter)
            Get
                Return Me.GetTable(Of ViewFilter)
            End Get
        End Property
        
        Public ReadOnly Property ViewTypes() As System.Data.Linq.Table(Of ViewType)
            Get
                Return Me.GetTable(Of ViewType)
            End Get
        End Property
        
        Public ReadOnly Property MunicipalAreas() As System.Data.Linq.Table(Of MunicipalArea)
            Get
                Return Me.GetTable(Of MunicipalArea)
            End Get
        End Property
        
        Public ReadOnly Property Regions() As System.Data.Linq.Table(Of Region)
            Get
                Return Me.GetTable(Of Region)
            End Get
        End Property
        
        Public ReadOnly Property DatasetMunicipalAreas() As System.Data.Linq.Table(Of DatasetMunicipalArea)
            Get
                Return Me.GetTable(Of DatasetMunicipalArea)
            End Get
        End Property
        
        Public ReadOnly Property DatasetRegions() As System.Data.Linq.Table(Of DatasetRegion)
            Get
                Return Me.GetTable(Of DatasetRegion)
            End Get
        End Property
        
        Public ReadOnly Property DatasetViews() As System.Data.Linq.Table(Of DatasetView)
            Get
                Return Me.GetTable(Of DatasetView)
            End Get
        End Property
        
        Public ReadOnly Property Sets() As System.Data.Linq.Table(Of [Set])
            Get
                Return Me.GetTable(Of [Set])
            End Get
        End Property
        
        Public ReadOnly Property ReportingSources() As System.Data.Linq.Table(Of ReportingSource)
            Get
                Return Me.GetTable(Of ReportingSource)
            End Get
        End Property
        
        Public ReadOnly Property DATASETS_PARTNER_LOGOS_ICONS_X_REFs() As System.Data.Linq.Table(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF)
            Get
                Return Me.GetTable(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF)
            End Get
        End Property
        
        Public ReadOnly Property PARTNER_LOGOS_ICONs() As System.Data.Linq.Table(Of PARTNER_LOGOS_ICON)
            Get
                Return Me.GetTable(Of PARTNER_LOGOS_ICON)
            End Get
        End Property
        
        Public ReadOnly Property DATASETS_ATTACHMENTs() As System.Data.Linq.Table(Of DATASETS_ATTACHMENT)
            Get
                Return Me.GetTable(Of DATASETS_ATTACHMENT)
            End Get
        End Property
        
        Public ReadOnly Property DATASETs() As System.Data.Linq.Table(Of Dataset)
            Get
                Return Me.GetTable(Of Dataset)
            End Get
        End Property
        
        Public ReadOnly Property DATASET_CATEGORies() As System.Data.Linq.Table(Of DATASET_CATEGORy)
            Get
                Return Me.GetTable(Of DATASET_CATEGORy)
            End Get
        End Property
        
        Public ReadOnly Property CATEGORY_CODEs() As System.Data.Linq.Table(Of CATEGORY_CODE)
            Get
                Return Me.GetTable(Of CATEGORY_CODE)
            End Get
        End Property
        
        Public ReadOnly Property CATEGORY_CODE_SITES_X_REFs() As System.Data.Linq.Table(Of CATEGORY_CODE_SITES_X_REF)
            Get
                Return Me.GetTable(Of CATEGORY_CODE_SITES_X_REF)
            End Get
        End Property
        
        Public ReadOnly Property DATASETS_REGION_CODES_X_REFs() As System.Data.Linq.Table(Of DATASETS_REGION_CODES_X_REF)
            Get
                Return Me.GetTable(Of DATASETS_REGION_CODES_X_REF)
            End Get
        End Property
        
        Public ReadOnly Property REPORTING_SOURCE_SITES_X_REFs() As System.Data.Linq.Table(Of REPORTING_SOURCE_SITES_X_REF)
            Get
                Return Me.GetTable(Of REPORTING_SOURCE_SITES_X_REF)
            End Get
        End Property
        
        Public ReadOnly Property DATASETS_SITES_X_REFs() As System.Data.Linq.Table(Of DATASETS_SITES_X_REF)
            Get
                Return Me.GetTable(Of DATASETS_SITES_X_REF)
            End Get
        End Property
        
        Public ReadOnly Property REGION_CODE_SITES_X_REFs() As System.Data.Linq.Table(Of REGION_CODE_SITES_X_REF)
            Get
                Return Me.GetTable(Of REGION_CODE_SITES_X_REF)
            End Get
        End Property
        
        Public ReadOnly Property SITEs() As System.Data.Linq.Table(Of SITE)
            Get
                Return Me.GetTable(Of SITE)
            End Get
        End Property
        
        <System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.DatasetKeywordSearch", IsComposable:=true)>  _
        Public Function DatasetKeywordSearch(<System.Data.Linq.Mapping.ParameterAttribute(DbType:="NVarChar(100)")> ByVal searchText As String) As IQueryable(Of DatasetKeywordSearchResult)
            Return Me.CreateMethodCallQuery(Of DatasetKeywordSearchResult)(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), searchText)
        End Function
    End Class
    
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.VIEWS")>  _
    Public Class View
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        Private _ViewID As Integer
        
        Private _Name As String
        
        Private _ControlName As String
        
        Private _ViewTypeCode As String
        
        Private _Number As String
        
        Private _DatasetViews As EntitySet(Of DatasetView)
        
        Private _VIEW_TYPE_CODE1 As EntityRef(Of ViewType)
        
        Public Sub New()
            MyBase.New
            Me._DatasetViews = New EntitySet(Of DatasetView)(AddressOf Me.attach_DatasetViews, AddressOf Me.detach_DatasetViews)
            Me._VIEW_TYPE_CODE1 = New EntityRef(Of ViewType)
        End Sub
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="VIEW_ID", Storage:="_ViewID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property ViewID() As Integer
            Get
                Return Me._ViewID
            End Get
            Set
                If ((Me._ViewID = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._ViewID = value
                    Me.SendPropertyChanged("ViewID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="NAME", Storage:="_Name", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                If (String.Equals(Me._Name, value) = false) Then
                    Me.SendPropertyChanging
                    Me._Name = value
                    Me.SendPropertyChanged("Name")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="CONTROL_NAME", Storage:="_ControlName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)>  _
        Public Property ControlName() As String
            Get
                Return Me._ControlName
            End Get
            Set
                If (String.Equals(Me._ControlName, value) = false) Then
                    Me.SendPropertyChanging
                    Me._ControlName = value
                    Me.SendPropertyChanged("ControlName")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="VIEW_TYPE_CODE", Storage:="_ViewTypeCode", DbType:="NVarChar(10) NOT NULL", CanBeNull:=false)>  _
        Public Property ViewTypeCode() As String
            Get
                Return Me._ViewTypeCode
            End Get
            Set
                If (String.Equals(Me._ViewTypeCode, value) = false) Then
                    Me.SendPropertyChanging
                    Me._ViewTypeCode = value
                    Me.SendPropertyChanged("ViewTypeCode")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="NUMBER", Storage:="_Number", DbType:="NVarChar(10) NOT NULL", CanBeNull:=false)>  _
        Public Property Number() As String
            Get
                Return Me._Number
            End Get
            Set
                If (String.Equals(Me._Number, value) = false) Then
                    Me.SendPropertyChanging
                    Me._Number = value
                    Me.SendPropertyChanged("Number")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="View_DatasetView", Storage:="_DatasetViews", ThisKey:="ViewID", OtherKey:="ViewID")>  _
        Public Property DatasetViews() As EntitySet(Of DatasetView)
            Get
                Return Me._DatasetViews
            End Get
            Set
                Me._DatasetViews.Assign(value)
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ViewType_View", Storage:="_VIEW_TYPE_CODE1", ThisKey:="ViewTypeCode", OtherKey:="ViewTypeCode", IsForeignKey:=true)>  _
        Public Property ViewType() As ViewType
            Get
                Return Me._VIEW_TYPE_CODE1.Entity
            End Get
            Set
                Dim previousValue As ViewType = Me._VIEW_TYPE_CODE1.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._VIEW_TYPE_CODE1.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._VIEW_TYPE_CODE1.Entity = Nothing
                        previousValue.Views.Remove(Me)
                    End If
                    Me._VIEW_TYPE_CODE1.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.Views.Add(Me)
                        Me._ViewTypeCode = value.ViewTypeCode
                    Else
                        Me._ViewTypeCode = Nothing
                    End If
                    Me.SendPropertyChanged("ViewType")
                End If
            End Set
        End Property
        
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Overridable Sub SendPropertyChanging()
            If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                        = true) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                        = true) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
        
        Private Sub attach_DatasetViews(ByVal entity As DatasetView)
            Me.SendPropertyChanging
            entity.View = Me
        End Sub
        
        Private Sub detach_DatasetViews(ByVal entity As DatasetView)
            Me.SendPropertyChanging
            entity.View = Nothing
        End Sub
    End Class
    
    <Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DATASETS_KEYWORDS_X_REFS")>  _
    Public Class DatasetKeyword
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        Private _DatasetKeywordID As Integer
        
        Private _KeywordID As Integer
        
        Private _DatasetID As Integer
        
        Private _Keyword As EntityRef(Of Keyword)
        
        Private _DATASET As EntityRef(Of Dataset)
        
        Public Sub New()
            MyBase.New
            Me._Keyword = New EntityRef(Of Keyword)
            Me._DATASET = New EntityRef(Of Dataset)
        End Sub
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="DATASET_KEYWORD_ID", Storage:="_DatasetKeywordID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property DatasetKeywordID() As Integer
            Get
                Return Me._DatasetKeywordID
            End Get
            Set
                If ((Me._DatasetKeywordID = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._DatasetKeywordID = value
                    Me.SendPropertyChanged("DatasetKeywordID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="KEYWORD_ID", Storage:="_KeywordID", DbType:="Int NOT NULL")>  _
        Public Property KeywordID() As Integer
            Get
                Return Me._KeywordID
            End Get
            Set
                If ((Me._KeywordID = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._KeywordID = value
                    Me.SendPropertyChanged("KeywordID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="DATASET_ID", Storage:="_DatasetID", DbType:="Int NOT NULL")>  _
        Public Property DatasetID() As Integer
            Get
                Return Me._DatasetID
            End Get
            Set
                If ((Me._DatasetID = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._DatasetID = value
                    Me.SendPropertyChanged("DatasetID")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Keyword_DatasetKeyword", Storage:="_Keyword", ThisKey:="KeywordID", OtherKey:="KeywordID", IsForeignKey:=true)>  _
        Public Property Keyword() As Keyword
            Get
                Return Me._Keyword.Entity
            End Get
            Set
                Dim previousValue As Keyword = Me._Keyword.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._Keyword.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._Keyword.Entity = Nothing
                        previousValue.DatasetKeywords.Remove(Me)
                    End If
                    Me._Keyword.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.DatasetKeywords.Add(Me)
                        Me._KeywordID = value.KeywordID
                    Else
                        Me._KeywordID = CType(Nothing,Integer)
                    End If
                    Me.SendPropertyChanged("Keyword")
                End If
            End Set
        End Property
        
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DatasetKeyword", Storage:="_DATASET", ThisKey:="DatasetID", OtherKey:="DATASET_ID", IsForeignKey:=true)>  _
        Public Property DATASET() As Dataset
            Get
                Return Me._DATASET.Entity
            End Get
            Set
                Dim previousValue As Dataset = Me._DATASET.Entity
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._DATASET.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._DATASET.Entity = Nothing
                        previousValue.DatasetKeywords.Remove(Me)
                    End If
                    Me._DATASET.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.DatasetKeywords.Add(Me)
                        Me._DatasetID = value.DATASET_ID
                    Else
                        Me._DatasetID = CType(Nothing,Integer)
                    End If
                    Me.SendPropertyChanged("DATASET")
                End If
            End Set
        End Property
        
        Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Overridable Sub SendPropertyChanging()
            If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                        = true) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                        = true) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
