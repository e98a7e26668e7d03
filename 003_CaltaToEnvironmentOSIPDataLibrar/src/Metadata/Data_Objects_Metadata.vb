' LINQ to SQL entity classes that map three tables: a cross-reference row linking a dataset to a
' region code, a cross-reference row linking a dataset to a view with an order and a refresh flag,
' and a set lookup row keyed by set number. Each column property follows the same steps: compare,
' raise PropertyChanging, store, raise PropertyChanged, so a tracking DataContext is told before
' and after every real change. Association setters keep both sides in step: they drop this row
' from the old parent's collection, add it to the new one, and copy the parent's key into the
' foreign key field. DatasetView also owns a ViewFilter collection whose attach and detach
' callbacks set each filter's back-reference.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace Metadata

''' <summary>
''' One row per pairing of a dataset with a region; it holds both foreign keys plus navigable
''' references to the Region and Dataset parents.
''' </summary>
<Table(Name:="dbo.DATASETS_REGION_CODES_X_REFS")>  _
Public Class [DatasetRegion]
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Shared and reused for every PropertyChanging raise, so no new arguments are allocated per
    ''' change; the empty property name reports the whole object as changing rather than naming one
    ''' property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _DatasetRegionID As Integer
    
    Private _RegionCode As String
    
    Private _DatasetID As Integer
    
    ''' <summary>
    ''' Both references start empty in the constructor, so HasLoadedOrAssignedValue is false until a
    ''' parent is loaded or assigned.
    ''' </summary>
    Private _Region As EntityRef(Of [Region])
    
    Private _DATASET As EntityRef(Of [Dataset])
    
    Public Sub New()
        MyBase.New
        Me._Region = New EntityRef(Of [Region])
        Me._DATASET = New EntityRef(Of [Dataset])
    End Sub
    
    ''' <summary>
    ''' The database generates this identity value; AutoSync.OnInsert copies it back into the field
    ''' after an insert, so callers normally leave it unset.
    ''' </summary>
    <Column(Name:="DATASET_REGION_ID", Storage:="_DatasetRegionID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property DatasetRegionID() As Integer
        Get
            Return Me._DatasetRegionID
        End Get
        Set
            ' An equal value is ignored, so setting a property to its current value raises no
            ' events and marks nothing as changed.
            If ((Me._DatasetRegionID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DatasetRegionID = value
                Me.SendPropertyChanged("DatasetRegionID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This is also the key that the Region association joins on; setting it directly changes the
    ''' stored code but does not load or replace the Region entity.
    ''' </summary>
    <Column(Name:="REGION_CODE", Storage:="_RegionCode", DbType:="NVarChar(5) NOT NULL", CanBeNull:=false)>  _
    Public Property RegionCode() As String
        Get
            Return Me._RegionCode
        End Get
        Set
            ' The shared String.Equals accepts Nothing on either side, and Nothing compared with
            ' Nothing counts as equal.
            If (String.Equals(Me._RegionCode, value) = false) Then
                Me.SendPropertyChanging
                Me._RegionCode = value
                Me.SendPropertyChanged("RegionCode")
            End If
        End Set
    End Property
    
    <Column(Name:="DATASET_ID", Storage:="_DatasetID", DbType:="Int NOT NULL")>  _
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
    
    <Association(Name:="Region_DatasetRegion", Storage:="_Region", ThisKey:="RegionCode", OtherKey:="RegionCode", IsForeignKey:=true)>  _
    Public Property Region() As [Region]
        Get
            Return Me._Region.Entity
        End Get
        Set
            Dim previousValue As [Region] = Me._Region.Entity
            ' The HasLoadedOrAssignedValue test lets the first assignment through even when the
            ' value equals the current one, for example Nothing onto an unloaded reference, so the
            ' reference gets marked as assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Region.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' The reference is cleared before removing from the old parent's collection,
                    ' so if that removal calls back into this setter, the setter finds the new
                    ' value already equal and does nothing.
                    Me._Region.Entity = Nothing
                    previousValue.DatasetRegions.Remove(Me)
                End If
                Me._Region.Entity = value
                If (Not (value) Is Nothing) Then
                    value.DatasetRegions.Add(Me)
                    ' The parent's key is copied so the foreign key column matches the navigation
                    ' reference when the row is saved.
                    Me._RegionCode = value.RegionCode
                Else
                    Me._RegionCode = Nothing
                End If
                Me.SendPropertyChanged("Region")
            End If
        End Set
    End Property
    
    <Association(Name:="DATASET_DatasetRegion", Storage:="_DATASET", ThisKey:="DatasetID", OtherKey:="DATASET_ID", IsForeignKey:=true)>  _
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
                    previousValue.DatasetRegions.Remove(Me)
                End If
                Me._DATASET.Entity = value
                If (Not (value) Is Nothing) Then
                    value.DatasetRegions.Add(Me)
                    ' Worked case: assigning a Dataset whose DATASET_ID is 42 sets DatasetID to 42
                    ' and adds this row to that dataset's DatasetRegions.
                    Me._DatasetID = value.DATASET_ID
                Else
                    ' CType(Nothing, Integer) is 0, so detaching the dataset leaves DatasetID at
                    ' 0.
                    Me._DatasetID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("DATASET")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' PropertyChangingEvent is the hidden backing field Visual Basic creates for the event; it is
    ''' Nothing while no handler is attached, so the raise is skipped.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike PropertyChanging, each PropertyChanged raise builds new arguments that carry the
    ''' changed property's name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Links a dataset to a view, with an Order for sequencing and a Refresh flag, and owns the
''' ViewFilter rows keyed by its DatasetViewID.
''' </summary>
<Table(Name:="dbo.DATASETS_VIEWS_X_REFS")>  _
Public Class [DatasetView]
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _DatasetViewID As Integer
    
    Private _ViewID As Integer
    
    Private _DatasetID As Integer
    
    Private _Order As Short
    
    Private _Refresh As Boolean
    
    Private _ViewFilters As EntitySet(Of ViewFilter)
    
    Private _View As EntityRef(Of View)
    
    Private _DATASET As EntityRef(Of [Dataset])
    
    Public Sub New()
        MyBase.New
        ' The callbacks run when a ViewFilter enters or leaves this set, so adding or removing a
        ' filter here also updates that filter's DatasetView reference.
        Me._ViewFilters = New EntitySet(Of ViewFilter)(AddressOf Me.attach_ViewFilters, AddressOf Me.detach_ViewFilters)
        Me._View = New EntityRef(Of View)
        Me._DATASET = New EntityRef(Of [Dataset])
    End Sub
    
    <Column(Name:="DATASET_VIEW_ID", Storage:="_DatasetViewID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property DatasetViewID() As Integer
        Get
            Return Me._DatasetViewID
        End Get
        Set
            If ((Me._DatasetViewID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DatasetViewID = value
                Me.SendPropertyChanged("DatasetViewID")
            End If
        End Set
    End Property
    
    <Column(Name:="VIEW_ID", Storage:="_ViewID", DbType:="Int NOT NULL")>  _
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
    
    <Column(Name:="DATASET_ID", Storage:="_DatasetID", DbType:="Int NOT NULL")>  _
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
    
    ''' <summary>
    ''' ORDER is bracketed because it is a reserved word in SQL, so the generated queries must quote
    ''' the column name.
    ''' </summary>
    <Column(Name:="[ORDER]", Storage:="_Order", DbType:="SmallInt NOT NULL")>  _
    Public Property Order() As Short
        Get
            Return Me._Order
        End Get
        Set
            If ((Me._Order = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Order = value
                Me.SendPropertyChanged("Order")
            End If
        End Set
    End Property
    
    <Column(Name:="REFRESH_FLAG", Storage:="_Refresh", DbType:="Bit NOT NULL")>  _
    Public Property Refresh() As Boolean
        Get
            Return Me._Refresh
        End Get
        Set
            If ((Me._Refresh = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Refresh = value
                Me.SendPropertyChanged("Refresh")
            End If
        End Set
    End Property
    
    <Association(Name:="DatasetView_ViewFilter", Storage:="_ViewFilters", ThisKey:="DatasetViewID", OtherKey:="DatasetViewID")>  _
    Public Property ViewFilters() As EntitySet(Of ViewFilter)
        Get
            Return Me._ViewFilters
        End Get
        Set
            ' Assign replaces the contents of the existing set instead of swapping the instance,
            ' so the attach and detach callbacks still run for each filter added or removed.
            Me._ViewFilters.Assign(value)
        End Set
    End Property
    
    <Association(Name:="View_DatasetView", Storage:="_View", ThisKey:="ViewID", OtherKey:="ViewID", IsForeignKey:=true)>  _
    Public Property View() As View
        Get
            Return Me._View.Entity
        End Get
        Set
            ' Same detach-then-attach sequence as the other reference setters, here keeping ViewID
            ' and the view's DatasetViews collection in step with the assigned View.
            Dim previousValue As View = Me._View.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._View.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._View.Entity = Nothing
                    previousValue.DatasetViews.Remove(Me)
                End If
                Me._View.Entity = value
                If (Not (value) Is Nothing) Then
                    value.DatasetViews.Add(Me)
                    Me._ViewID = value.ViewID
                Else
                    ' Clearing the view resets ViewID to 0, since an Integer cannot hold Nothing.
                    Me._ViewID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("View")
            End If
        End Set
    End Property
    
    <Association(Name:="DATASET_DatasetView", Storage:="_DATASET", ThisKey:="DatasetID", OtherKey:="DATASET_ID", IsForeignKey:=true)>  _
    Public Property DATASET() As Dataset
        Get
            Return Me._DATASET.Entity
        End Get
        Set
            Dim previousValue As Dataset = Me._DATASET.Entity
            ' Worked case: moving this row from a dataset with DATASET_ID 7 to one with 9 removes
            ' it from the first dataset's DatasetViews, adds it to the second's, and sets
            ' DatasetID to 9.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._DATASET.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._DATASET.Entity = Nothing
                    previousValue.DatasetViews.Remove(Me)
                End If
                Me._DATASET.Entity = value
                If (Not (value) Is Nothing) Then
                    value.DatasetViews.Add(Me)
                    Me._DatasetID = value.DATASET_ID
                Else
                    Me._DatasetID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("DATASET")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_ViewFilters(ByVal entity As ViewFilter)
        ' This parent announces a change before the filter's back-reference is set, so a tracker
        ' learns that this row's child collection is changing too.
        Me.SendPropertyChanging
        entity.DatasetView = Me
    End Sub
    
    Private Sub detach_ViewFilters(ByVal entity As ViewFilter)
        Me.SendPropertyChanging
        ' Setting the filter's DatasetView to Nothing clears its link to this row.
        entity.DatasetView = Nothing
    End Sub
End Class

''' <summary>
''' A lookup row made of a set number and a name, with no associations to other entities.
''' </summary>
<Table(Name:="dbo.SETS")>  _
Public Class [Set]
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _SetNumber As String
    
    Private _Name As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' The primary key is a string of up to 10 characters that the caller must supply; unlike the
    ''' identity keys above, the database does not generate it.
    ''' </summary>
    <Column(Name:="SET_NUMBER", Storage:="_SetNumber", DbType:="NVarChar(10) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property SetNumber() As String
        Get
            Return Me._SetNumber
        End Get
        Set
            If (String.Equals(Me._SetNumber, value) = false) Then
                Me.SendPropertyChanging
                Me._SetNumber = value
                Me.SendPropertyChanged("SetNumber")
            End If
        End Set
    End Property
    
    <Column(Name:="NAME", Storage:="_Name", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)>  _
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
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

End Namespace
