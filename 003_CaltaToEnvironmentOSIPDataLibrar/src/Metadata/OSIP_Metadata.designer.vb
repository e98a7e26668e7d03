Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


Namespace Metadata
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.REPORTING_SOURCES")>  _
	Public Class ReportingSource
		Implements INotifyPropertyChanging, INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _ReportingSourceID As Integer
		
		Private _Name As String
		
		Private _PARTNER_LOGOS_ICONS_ID As System.Nullable(Of Integer)
		
		Private _DATASETs As EntitySet(Of Dataset)
		
		Private _REPORTING_SOURCE_SITES_X_REFs As EntitySet(Of REPORTING_SOURCE_SITES_X_REF)
		
		Private _PARTNER_LOGOS_ICON As EntityRef(Of PARTNER_LOGOS_ICON)
		
		Public Sub New()
			MyBase.New
			Me._DATASETs = New EntitySet(Of Dataset)(AddressOf Me.attach_DATASETs, AddressOf Me.detach_DATASETs)
			Me._REPORTING_SOURCE_SITES_X_REFs = New EntitySet(Of REPORTING_SOURCE_SITES_X_REF)(AddressOf Me.attach_REPORTING_SOURCE_SITES_X_REFs, AddressOf Me.detach_REPORTING_SOURCE_SITES_X_REFs)
			Me._PARTNER_LOGOS_ICON = CType(Nothing,EntityRef(Of PARTNER_LOGOS_ICON))
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="REPORTING_SOURCE_ID", Storage:="_ReportingSourceID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property ReportingSourceID() As Integer
			Get
				Return Me._ReportingSourceID
			End Get
			Set
				If ((Me._ReportingSourceID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._ReportingSourceID = value
					Me.SendPropertyChanged("ReportingSourceID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="NAME", Storage:="_Name", DbType:="NVarChar(256) NOT NULL", CanBeNull:=false)>  _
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
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PARTNER_LOGOS_ICONS_ID", DbType:="Int")>  _
		Public Property PARTNER_LOGOS_ICONS_ID() As System.Nullable(Of Integer)
			Get
				Return Me._PARTNER_LOGOS_ICONS_ID
			End Get
			Set
				If (Me._PARTNER_LOGOS_ICONS_ID.Equals(value) = false) Then
					If Me._PARTNER_LOGOS_ICON.HasLoadedOrAssignedValue Then
						Throw New ForeignKeyReferenceAlreadyHasValueException
					End If
					Me.SendPropertyChanging
					Me._PARTNER_LOGOS_ICONS_ID = value
					Me.SendPropertyChanged("PARTNER_LOGOS_ICONS_ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReportingSource_DATASET", Storage:="_DATASETs", ThisKey:="ReportingSourceID", OtherKey:="REPORTING_SOURCE_ID")>  _
		Public Property DATASETs() As EntitySet(Of Dataset)
			Get
				Return Me._DATASETs
			End Get
			Set
				Me._DATASETs.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReportingSource_REPORTING_SOURCE_SITES_X_REF", Storage:="_REPORTING_SOURCE_SITES_X_REFs", ThisKey:="ReportingSourceID", OtherKey:="REPORTING_SOURCE_ID")>  _
		Public Property REPORTING_SOURCE_SITES_X_REFs() As EntitySet(Of REPORTING_SOURCE_SITES_X_REF)
			Get
				Return Me._REPORTING_SOURCE_SITES_X_REFs
			End Get
			Set
				Me._REPORTING_SOURCE_SITES_X_REFs.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="PARTNER_LOGOS_ICON_ReportingSource", Storage:="_PARTNER_LOGOS_ICON", ThisKey:="PARTNER_LOGOS_ICONS_ID", OtherKey:="PARTNER_LOGOS_ICONS_ID", IsForeignKey:=true)>  _
		Public Property PARTNER_LOGOS_ICON() As PARTNER_LOGOS_ICON
			Get
				Return Me._PARTNER_LOGOS_ICON.Entity
			End Get
			Set
				Dim previousValue As PARTNER_LOGOS_ICON = Me._PARTNER_LOGOS_ICON.Entity
				If ((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._PARTNER_LOGOS_ICON.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If (Not (previousValue) Is Nothing) Then
						Me._PARTNER_LOGOS_ICON.Entity = Nothing
						previousValue.ReportingSources.Remove(Me)
					End If
					Me._PARTNER_LOGOS_ICON.Entity = value
					If (Not (value) Is Nothing) Then
						value.ReportingSources.Add(Me)
						Me._PARTNER_LOGOS_ICONS_ID = value.PARTNER_LOGOS_ICONS_ID
					Else
						Me._PARTNER_LOGOS_ICONS_ID = CType(Nothing,Integer?)
					End If
					Me.SendPropertyChanged("PARTNER_LOGOS_ICON")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End Sub
		
		Private Sub attach_DATASETs(ByVal entity As Dataset)
			Me.SendPropertyChanging
			entity.ReportingSource = Me
		End Sub
		
		Private Sub detach_DATASETs(ByVal entity As Dataset)
			Me.SendPropertyChanging
			entity.ReportingSource = Nothing
		End Sub
		
		Private Sub attach_REPORTING_SOURCE_SITES_X_REFs(ByVal entity As REPORTING_SOURCE_SITES_X_REF)
			Me.SendPropertyChanging
			entity.ReportingSource = Me
		End Sub
		
		Private Sub detach_REPORTING_SOURCE_SITES_X_REFs(ByVal entity As REPORTING_SOURCE_SITES_X_REF)
			Me.SendPropertyChanging
			entity.ReportingSource = Nothing
		End Sub
	End Class
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DATASETS_PARTNER_LOGOS_ICONS_X_REFS")>  _
	Public Class DATASETS_PARTNER_LOGOS_ICONS_X_REF
		Implements INotifyPropertyChanging, INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
		
		Private _DATASETS_PARTNER_LOGOS_ICONS_X_REFS_ID As Integer
		
		Private _PARTNER_LOGOS_ICONS_ID As Integer
		
		Private _DATASET_ID As Integer
		
		Private _CREATE_TIMESTAMP As Date
		
		Private _CREATE_USERID As String
		
		Private _UPDATE_TIMESTAMP As System.Nullable(Of Date)
		
		Private _UPDATE_USERID As String
		
		Private _PARTNER_LOGOS_ICON As EntityRef(Of PARTNER_LOGOS_ICON)
		
		Private _DATASET As EntityRef(Of Dataset)
		
		Public Sub New()
			MyBase.New
			Me._PARTNER_LOGOS_ICON = CType(Nothing,EntityRef(Of PARTNER_LOGOS_ICON))
			Me._DATASET = CType(Nothing,EntityRef(Of Dataset))
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATASETS_PARTNER_LOGOS_ICONS_X_REFS_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property DATASETS_PARTNER_LOGOS_ICONS_X_REFS_ID() As Integer
			Get
				Return Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFS_ID
			End Get
			Set
				If ((Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFS_ID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFS_ID = value
					Me.SendPropertyChanged("DATASETS_PARTNER_LOGOS_ICONS_X_REFS_ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PARTNER_LOGOS_ICONS_ID", DbType:="Int NOT NULL")>  _
		Public Property PARTNER_LOGOS_ICONS_ID() As Integer
			Get
				Return Me._PARTNER_LOGOS_ICONS_ID
			End Get
			Set
				If ((Me._PARTNER_LOGOS_ICONS_ID = value)  _
							= false) Then
					If Me._PARTNER_LOGOS_ICON.HasLoadedOrAssignedValue Then
						Throw New ForeignKeyReferenceAlreadyHasValueException
					End If
					Me.SendPropertyChanging
					Me._PARTNER_LOGOS_ICONS_ID = value
					Me.SendPropertyChanged("PARTNER_LOGOS_ICONS_ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATASET_ID", DbType:="Int NOT NULL")>  _
		Public Property DATASET_ID() As Integer
			Get
				Return Me._DATASET_ID
			End Get
			Set
				If ((Me._DATASET_ID = value)  _
							= false) Then
					If Me._DATASET.HasLoadedOrAssignedValue Then
						Throw New ForeignKeyReferenceAlreadyHasValueException
					End If
					Me.SendPropertyChanging
					Me._DATASET_ID = value
					Me.SendPropertyChanged("DATASET_ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_TIMESTAMP", DbType:="DateTime NOT NULL")>  _
		Public Property CREATE_TIMESTAMP() As Date
			Get
				Return Me._CREATE_TIMESTAMP
			End Get
			Set
				If ((Me._CREATE_TIMESTAMP = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._CREATE_TIMESTAMP = value
					Me.SendPropertyChanged("CREATE_TIMESTAMP")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_USERID", DbType:="NVarChar(128) NOT NULL", CanBeNull:=false)>  _
		Public Property CREATE_USERID() As String
			Get
				Return Me._CREATE_USERID
			End Get
			Set
				If (String.Equals(Me._CREATE_USERID, value) = false) Then
					Me.SendPropertyChanging
					Me._CREATE_USERID = value
					Me.SendPropertyChanged("CREATE_USERID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_TIMESTAMP", DbType:="DateTime")>  _
		Public Property UPDATE_TIMESTAMP() As System.Nullable(Of Date)
			Get
				Return Me._UPDATE_TIMESTAMP
			End Get
			Set
				If (Me._UPDATE_TIMESTAMP.Equals(value) = false) Then
					Me.SendPropertyChanging
					Me._UPDATE_TIMESTAMP = value
					Me.SendPropertyChanged("UPDATE_TIMESTAMP")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_USERID", DbType:="NVarChar(128)")>  _
		Public Property UPDATE_USERID() As String
			Get
				Return Me._UPDATE_USERID
			End Get
			Set
				If (String.Equals(Me._UPDATE_USERID, value) = false) Then
					Me.SendPropertyChanging
					Me._UPDATE_USERID = value
					Me.SendPropertyChanged("UPDATE_USERID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="PARTNER_LOGOS_ICON_DATASETS_PARTNER_LOGOS_ICONS_X_REF", Storage:="_PARTNER_LOGOS_ICON", ThisKey:="PARTNER_LOGOS_ICONS_ID", OtherKey:="PARTNER_LOGOS_ICONS_ID", IsForeignKey:=true)>  _
		Public Property PARTNER_LOGOS_ICON() As PARTNER_LOGOS_ICON
			Get
				Return Me._PARTNER_LOGOS_ICON.Entity
			End Get
			Set
				Dim previousValue As PARTNER_LOGOS_ICON = Me._PARTNER_LOGOS_ICON.Entity
				If ((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._PARTNER_LOGOS_ICON.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If (Not (previousValue) Is Nothing) Then
						Me._PARTNER_LOGOS_ICON.Entity = Nothing
						previousValue.DATASETS_PARTNER_LOGOS_ICONS_X_REFs.Remove(Me)
					End If
					Me._PARTNER_LOGOS_ICON.Entity = value
					If (Not (value) Is Nothing) Then
						value.DATASETS_PARTNER_LOGOS_ICONS_X_REFs.Add(Me)
						Me._PARTNER_LOGOS_ICONS_ID = value.PARTNER_LOGOS_ICONS_ID
					Else
						Me._PARTNER_LOGOS_ICONS_ID = CType(Nothing,Integer)
					End If
					Me.SendPropertyChanged("PARTNER_LOGOS_ICON")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DATASETS_PARTNER_LOGOS_ICONS_X_REF", Storage:="_DATASET", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID", IsForeignKey:=true)>  _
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
						previousValue.DATASETS_PARTNER_LOGOS_ICONS_X_REFs.Remove(Me)
					End If
					Me._DATASET.Entity = value
					If (Not (value) Is Nothing) Then
						value.DATASETS_PARTNER_LOGOS_ICONS_X_REFs.Add(Me)
						Me._DATASET_ID = value.DATASET_ID
					Else
						Me._DATASET_ID = CType(Nothing,Integer)
					End If
					Me.SendPropertyChanged("DATASET")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End Sub
	End Class
	
End Namespace
