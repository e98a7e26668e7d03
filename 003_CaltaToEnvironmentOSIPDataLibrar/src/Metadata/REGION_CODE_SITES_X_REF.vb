' Maps one row of dbo.REGION_CODE_SITES_X_REFS for LINQ to SQL, linking a region code to a site id
' and carrying create and update audit columns. Each column setter does nothing when the value is
' unchanged. Otherwise it raises PropertyChanging, stores the value, then raises PropertyChanged
' with the property name, so a DataContext can track the edit. The Region and SITE association
' setters keep both sides in step: they move this row between the parents'
' REGION_CODE_SITES_X_REFs collections and copy the parent's key into REGION_CODE or SITE_ID. Once
' an association is loaded or assigned, the matching raw key setter refuses changes.
Imports System.Data.Linq.Mapping

Namespace Metadata
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.REGION_CODE_SITES_X_REFS")> _
Public Class REGION_CODE_SITES_X_REF
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance with an empty property name is reused for every changing notification,
    ''' so listeners cannot tell from it which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _REGION_CODE_SITE_ID As Integer

    Private _REGION_CODE As String

    Private _SITE_ID As Integer

    Private _CREATE_TIMESTAMP As Date

    Private _CREATE_USERID As String

    Private _UPDATE_TIMESTAMP As System.Nullable(Of Date)

    Private _UPDATE_USERID As String

    ''' <summary>
    ''' Holds the lazily loaded or explicitly assigned Region entity behind REGION_CODE; it is
    ''' created in the constructor so HasLoadedOrAssignedValue can be queried before anything is
    ''' set.
    ''' </summary>
    Private _Region As System.Data.Linq.EntityRef(Of Region)

    Private _SITE As System.Data.Linq.EntityRef(Of SITE)

    Public Sub New()
        MyBase.New
        Me._Region = New System.Data.Linq.EntityRef(Of Region)
        Me._SITE = New System.Data.Linq.EntityRef(Of SITE)
    End Sub

    ''' <summary>
    ''' The database generates this identity value, and AutoSync.OnInsert reads it back into the
    ''' field after the row is inserted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REGION_CODE_SITE_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
    Public Property REGION_CODE_SITE_ID() As Integer
        Get
            Return Me._REGION_CODE_SITE_ID
        End Get
        Set
            ' Comparing first means assigning the same value raises no events and does not mark
            ' the entity as changed.
            If ((Me._REGION_CODE_SITE_ID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._REGION_CODE_SITE_ID = value
                Me.SendPropertyChanged("REGION_CODE_SITE_ID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REGION_CODE", DbType:="NVarChar(5) NOT NULL", CanBeNull:=false)> _
    Public Property REGION_CODE() As String
        Get
            Return Me._REGION_CODE
        End Get
        Set
            If (String.Equals(Me._REGION_CODE, value) = false) Then
                ' When a Region entity is already loaded or assigned, the key must change through
                ' the Region property so the entity and key cannot disagree.
                If Me._Region.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If

                Me.SendPropertyChanging
                Me._REGION_CODE = value
                Me.SendPropertyChanged("REGION_CODE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SITE_ID", DbType:="Int NOT NULL")> _
    Public Property SITE_ID() As Integer
        Get
            Return Me._SITE_ID
        End Get
        Set
            If ((Me._SITE_ID = value)  _
                        = false) Then
                ' Same rule as REGION_CODE: with a SITE entity present, change SITE_ID only by
                ' assigning SITE.
                If Me._SITE.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If

                Me.SendPropertyChanging
                Me._SITE_ID = value
                Me.SendPropertyChanged("SITE_ID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_TIMESTAMP", DbType:="DateTime NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_USERID", DbType:="NVarChar(128) NOT NULL", CanBeNull:=false)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_TIMESTAMP", DbType:="DateTime")> _
    Public Property UPDATE_TIMESTAMP() As System.Nullable(Of Date)
        Get
            Return Me._UPDATE_TIMESTAMP
        End Get
        Set
            ' Nullable.Equals treats two Nothing values as equal, so clearing an already empty
            ' timestamp raises no events.
            If (Me._UPDATE_TIMESTAMP.Equals(value) = false) Then
                Me.SendPropertyChanging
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
        Set
            If (String.Equals(Me._UPDATE_USERID, value) = false) Then
                Me.SendPropertyChanging
                Me._UPDATE_USERID = value
                Me.SendPropertyChanged("UPDATE_USERID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Region_REGION_CODE_SITES_X_REF", Storage:="_Region", ThisKey:="REGION_CODE", OtherKey:="RegionCode", IsForeignKey:=true)> _
    Public Property Region() As Region
        Get
            Return Me._Region.Entity
        End Get
        Set
            Dim previousValue As Metadata.Region = Me._Region.Entity
            ' The second test forces the assignment when nothing has been loaded or assigned yet,
            ' so even setting Nothing marks the reference as assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Region.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue IsNot Nothing) Then
                    ' Clearing the reference before Remove means a re-entrant call to this setter
                    ' with Nothing finds the values equal and the reference already assigned, so
                    ' it does nothing.
                    Me._Region.Entity = Nothing
                    previousValue.REGION_CODE_SITES_X_REFs.Remove(Me)
                End If

                Me._Region.Entity = value
                If (value IsNot Nothing) Then
                    value.REGION_CODE_SITES_X_REFs.Add(Me)
                    ' Writes the backing field directly, because the REGION_CODE setter would now
                    ' throw with _Region assigned.
                    Me._REGION_CODE = value.RegionCode
                Else
                    Me._REGION_CODE = Nothing
                End If

                Me.SendPropertyChanged("Region")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SITE_REGION_CODE_SITES_X_REF", Storage:="_SITE", ThisKey:="SITE_ID", OtherKey:="SITE_ID", IsForeignKey:=true)> _
    Public Property SITE() As SITE
        Get
            Return Me._SITE.Entity
        End Get
        Set
            Dim previousValue As SITE = Me._SITE.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._SITE.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue IsNot Nothing) Then
                    ' Clears the link before leaving the old site's collection, for the same
                    ' re-entrancy reason as in Region.
                    Me._SITE.Entity = Nothing
                    previousValue.REGION_CODE_SITES_X_REFs.Remove(Me)
                End If

                Me._SITE.Entity = value
                If (value IsNot Nothing) Then
                    value.REGION_CODE_SITES_X_REFs.Add(Me)
                    ' Assigning a SITE whose SITE_ID is 42 sets _SITE_ID to 42 and adds this row
                    ' to that site's collection.
                    Me._SITE_ID = value.SITE_ID
                Else
                    ' Nothing converts to 0 for an Integer, so detaching the site leaves SITE_ID
                    ' as 0.
                    Me._SITE_ID = Nothing
                End If

                Me.SendPropertyChanged("SITE")
            End If
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Called before each field write so a change tracker can record the original values first.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Called after the write with the property's own name, unlike the changing event.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
End Namespace
