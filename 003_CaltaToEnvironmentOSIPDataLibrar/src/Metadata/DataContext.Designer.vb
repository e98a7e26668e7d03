Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Namespace Metadata
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.DATASET_CATEGORIES")>  _
	Public Class DATASET_CATEGORy
		Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
		
		Private _DATASET_CATEGORY_ID As Integer
		
		Private _CATEGORY_CODE As String
		
		Private _DATASET_ID As Integer
		
		Private _CREATE_TIMESTAMP As Date
		
		Private _CREATE_USERID As String
		
		Private _UPDATE_TIMESTAMP As Global.System.Nullable(Of Date)
		
		Private _UPDATE_USERID As String
		
		Private _DATASET As Global.System.Data.Linq.EntityRef(Of Dataset)
		
		Private _CATEGORY_CODE1 As Global.System.Data.Linq.EntityRef(Of CATEGORY_CODE)
		
		Public Sub New()
			MyBase.New
			Me._DATASET = New Global.System.Data.Linq.EntityRef(Of Dataset)()
			Me._CATEGORY_CODE1 = New Global.System.Data.Linq.EntityRef(Of CATEGORY_CODE)()
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATASET_CATEGORY_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
		Public Property DATASET_CATEGORY_ID() As Integer
			Get
				Return Me._DATASET_CATEGORY_ID
			End Get
			Set
				If ((Me._DATASET_CATEGORY_ID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._DATASET_CATEGORY_ID = value
					Me.SendPropertyChanged("DATASET_CATEGORY_ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CATEGORY_CODE", DbType:="NVarChar(5) NOT NULL", CanBeNull:=false)>  _
		Public Property CATEGORY_CODE() As String
			Get
				Return Me._CATEGORY_CODE
			End Get
			Set
				If (String.Equals(Me._CATEGORY_CODE, value) = false) Then
					If Me._CATEGORY_CODE1.HasLoadedOrAssignedValue Then
						Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
					End If
					Me.SendPropertyChanging
					Me._CATEGORY_CODE = value
					Me.SendPropertyChanged("CATEGORY_CODE")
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
						Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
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
		Public Property UPDATE_TIMESTAMP() As Global.System.Nullable(Of Date)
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
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DATASET_CATEGORy", Storage:="_DATASET", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID", IsForeignKey:=true)>  _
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
						previousValue.DATASET_CATEGORies.Remove(Me)
					End If
					Me._DATASET.Entity = value
					If (Not (value) Is Nothing) Then
						value.DATASET_CATEGORies.Add(Me)
						Me._DATASET_ID = value.DATASET_ID
					Else
						Me._DATASET_ID = CType(Nothing,Integer)
					End If
					Me.SendPropertyChanged("DATASET")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CATEGORY_CODE_DATASET_CATEGORy", Storage:="_CATEGORY_CODE1", ThisKey:="CATEGORY_CODE", OtherKey:="CATEGORY_CODE", IsForeignKey:=true)>  _
		Public Property CATEGORY_CODE1() As CATEGORY_CODE
			Get
				Return Me._CATEGORY_CODE1.Entity
			End Get
			Set
				Dim previousValue As CATEGORY_CODE = Me._CATEGORY_CODE1.Entity
				If ((Object.Equals(previousValue, value) = false)  _
							OrElse (Me._CATEGORY_CODE1.HasLoadedOrAssignedValue = false)) Then
					Me.SendPropertyChanging
					If (Not (previousValue) Is Nothing) Then
						Me._CATEGORY_CODE1.Entity = Nothing
						previousValue.DATASET_CATEGORies.Remove(Me)
					End If
					Me._CATEGORY_CODE1.Entity = value
					If (Not (value) Is Nothing) Then
						value.DATASET_CATEGORies.Add(Me)
						Me._CATEGORY_CODE = value.CATEGORY_CODE
					Else
						Me._CATEGORY_CODE = CType(Nothing,String)
					End If
					Me.SendPropertyChanged("CATEGORY_CODE1")
				End If
			End Set
		End Property
		
		Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If (Not (Me.PropertyChangingEvent) Is Nothing) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If (Not (Me.PropertyChangedEvent) Is Nothing) Then
				RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
			End If
		End Sub
	End Class
	
	<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.CATEGORY_CODES")>  _
	Public Class CATEGORY_CODE
		Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
		
		Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
		
		Private _CATEGORY_CODE_ID As Integer
		
		Private _CATEGORY_CODE As String
		
		Private _NAME As String
		
		Private _CREATE_TIMESTAMP As Date
		
		Private _CREATE_USERID As String
		
		Private _UPDATE_TIMESTAMP As Global.System.Nullable(Of Date)
		
		Private _UPDATE_USERID As String
		
		Private _DATASET_CATEGORies As Global.System.Data.Linq.EntitySet(Of DATASET_CATEGORy)
		
		Private _CATEGORY_CODE_SITES_X_REFs As Global.System.Data.Linq.EntitySet(Of CATEGORY_CODE_SITES_X_REF)
		
		Public Sub New()
			MyBase.New
			Me._DATASET_CATEGORies = New Global.System.Data.Linq.EntitySet(Of DATASET_CATEGORy)(AddressOf Me.attach_DATASET_CATEGORies, AddressOf Me.detach_DATASET_CATEGORies)
			Me._CATEGORY_CODE_SITES_X_REFs = New Global.System.Data.Linq.EntitySet(Of CATEGORY_CODE_SITES_X_REF)(AddressOf Me.attach_CATEGORY_CODE_SITES_X_REFs, AddressOf Me.detach_CATEGORY_CODE_SITES_X_REFs)
		End Sub
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CATEGORY_CODE_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
		Public Property CATEGORY_CODE_ID() As Integer
			Get
				Return Me._CATEGORY_CODE_ID
			End Get
			Set
				If ((Me._CATEGORY_CODE_ID = value)  _
							= false) Then
					Me.SendPropertyChanging
					Me._CATEGORY_CODE_ID = value
					Me.SendPropertyChanged("CATEGORY_CODE_ID")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CATEGORY_CODE", DbType:="NVarChar(5) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
		Public Property CATEGORY_CODE() As String
			Get
				Return Me._CATEGORY_CODE
			End Get
			Set
				If (String.Equals(Me._CATEGORY_CODE, value) = false) Then
					Me.SendPropertyChanging
					Me._CATEGORY_CODE = value
					Me.SendPropertyChanged("CATEGORY_CODE")
				End If
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NAME", DbType:="NVarChar(25) NOT NULL", CanBeNull:=false)>  _
		Public Property NAME() As String
			Get
				Return Me._NAME
			End Get
			Set
				If (String.Equals(Me._NAME, value) = false) Then
					Me.SendPropertyChanging
					Me._NAME = value
					Me.SendPropertyChanged("NAME")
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
		Public Property UPDATE_TIMESTAMP() As Global.System.Nullable(Of Date)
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
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CATEGORY_CODE_DATASET_CATEGORy", Storage:="_DATASET_CATEGORies", ThisKey:="CATEGORY_CODE", OtherKey:="CATEGORY_CODE")>  _
		Public Property DATASET_CATEGORies() As Global.System.Data.Linq.EntitySet(Of DATASET_CATEGORy)
			Get
				Return Me._DATASET_CATEGORies
			End Get
			Set
				Me._DATASET_CATEGORies.Assign(value)
			End Set
		End Property
		
		<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="CATEGORY_CODE_CATEGORY_CODE_SITES_X_REF", Storage:="_CATEGORY_CODE_SITES_X_REFs", ThisKey:="CATEGORY_CODE", OtherKey:="CATEGORY_CODE")>  _
		Public Property CATEGORY_CODE_SITES_X_REFs() As Global.System.Data.Linq.EntitySet(Of CATEGORY_CODE_SITES_X_REF)
			Get
				Return Me._CATEGORY_CODE_SITES_X_REFs
			End Get
			Set
				Me._CATEGORY_CODE_SITES_X_REFs.Assign(value)
			End Set
		End Property
		
		Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
		
		Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
		
		Protected Overridable Sub SendPropertyChanging()
			If (Not (Me.PropertyChangingEvent) Is Nothing) Then
				RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
			End If
		End Sub
		
		Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
			If (Not (Me.PropertyChangedEvent) Is Nothing) Then
				RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
			End If
		End Sub
		
		Private Sub attach_DATASET_CATEGORies(entity As DATASET_CATEGORy)
			Me.SendPropertyChanging
			entity.CATEGORY_CODE1 = Me
		End Sub
		
		Private Sub detach_DATASET_CATEGORies(entity As DATASET_CATEGORy)
			Me.SendPropertyChanging
			entity.CATEGORY_CODE1 = Nothing
		End Sub
		
		Private Sub attach_CATEGORY_CODE_SITES_X_REFs(entity As CATEGORY_CODE_SITES_X_REF)
			Me.SendPropertyChanging
			entity.CATEGORY_CODE1 = Me
		End Sub
		
		Private Sub detach_CATEGORY_CODE_SITES_X_REFs(entity As CATEGORY_CODE_SITES_X_REF)
			Me.SendPropertyChanging
			entity.CATEGORY_CODE1 = Nothing
		End Sub
	End Class
	
End Namespace
