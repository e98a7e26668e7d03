' Maps one row of dbo.DATASETS_SITES_X_REFS for LINQ to SQL. The row links a Dataset to a SITE
' through the DATASET_ID and SITE_ID foreign keys and also carries create and update audit
' columns. Every setter raises PropertyChanging before it writes its field and PropertyChanged
' after, which is how a DataContext notices edits. The DATASET and SITE navigation properties keep
' three things in step: the EntityRef, the integer key and the parent's child collection. The raw
' key setters refuse to change once the matching reference holds an entity.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Namespace Metadata
    <Table(Name:="dbo.DATASETS_SITES_X_REFS")> _
    Public Class DATASETS_SITES_X_REF
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        ''' <summary>
        ''' One instance is shared by all rows, so PropertyChanging is always raised with an empty
        ''' property name: listeners learn that this object is about to change, not which member.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Public Sub New()
            MyBase.New()
            ' The default EntityRef value has no loaded or assigned entity, which is the state the
            ' key setters and association setters test through HasLoadedOrAssignedValue.
            Me._DATASET = CType(Nothing, EntityRef(Of Dataset))
            Me._SITE = CType(Nothing, EntityRef(Of SITE))
        End Sub

        Private _DATASET_SITE_ID As Integer

        Private _DATASET_ID As Integer

        Private _SITE_ID As Integer

        Private _CREATE_TIMESTAMP As Date

        Private _CREATE_USERID As String

        Private _UPDATE_TIMESTAMP As Nullable(Of Date)

        Private _UPDATE_USERID As String

        Private _DATASET As EntityRef(Of Dataset)

        Private _SITE As EntityRef(Of SITE)

        ''' <summary>
        ''' The database generates this identity key, and AutoSync.OnInsert copies it back into the
        ''' property after the insert. Until then it keeps the Integer default of 0 unless it is set
        ''' by hand.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATASET_SITE_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
        Public Property DATASET_SITE_ID As Integer
            Get
                Return Me._DATASET_SITE_ID
            End Get
            Set(value As Integer)
                ' Notifications fire only on a real change, so assigning the same key again raises
                ' no events and gives a change tracker nothing to record.
                If ((Me._DATASET_SITE_ID = value) _
                            = False) Then
                    ' Changing is raised before the field write so a tracker can capture the old
                    ' state first.
                    Me.SendPropertyChanging
                    Me._DATASET_SITE_ID = value
                    Me.SendPropertyChanged("DATASET_SITE_ID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DATASET_ID", DbType:="Int NOT NULL")> _
        Public Property DATASET_ID As Integer
            Get
                Return Me._DATASET_ID
            End Get
            Set(value As Integer)
                If ((Me._DATASET_ID = value) _
                            = False) Then
                    ' Once DATASET holds an entity, that reference owns the key. Changing the ID
                    ' alone would leave the two disagreeing, so it throws, and callers must assign
                    ' DATASET instead.
                    If Me._DATASET.HasLoadedOrAssignedValue Then
                        Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging
                    Me._DATASET_ID = value
                    Me.SendPropertyChanged("DATASET_ID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SITE_ID", DbType:="Int NOT NULL")> _
        Public Property SITE_ID As Integer
            Get
                Return Me._SITE_ID
            End Get
            Set(value As Integer)
                If ((Me._SITE_ID = value) _
                            = False) Then
                    ' Same rule as DATASET_ID: with a SITE attached, change the key through the
                    ' SITE property.
                    If Me._SITE.HasLoadedOrAssignedValue Then
                        Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging
                    Me._SITE_ID = value
                    Me.SendPropertyChanged("SITE_ID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_TIMESTAMP", DbType:="DateTime NOT NULL")> _
        Public Property CREATE_TIMESTAMP As Date
            Get
                Return Me._CREATE_TIMESTAMP
            End Get
            Set(value As Date)
                ' Date.Compare returns 0 only for identical values, so only a different timestamp
                ' notifies.
                If Not (Date.Compare(Me._CREATE_TIMESTAMP, value) = 0) Then
                    Me.SendPropertyChanging
                    Me._CREATE_TIMESTAMP = value
                    Me.SendPropertyChanged("CREATE_TIMESTAMP")
                End If
            End Set
        End Property

        ''' <summary>
        ''' CanBeNull false matches the NOT NULL column. The shared String.Equals below treats two
        ''' Nothing values as equal, so it does not throw on Nothing.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_USERID", DbType:="NVarChar(128) NOT NULL", CanBeNull:=false)> _
        Public Property CREATE_USERID As String
            Get
                Return Me._CREATE_USERID
            End Get
            Set(value As String)
                If (String.Equals(Me._CREATE_USERID, value) = false) Then
                    Me.SendPropertyChanging
                    Me._CREATE_USERID = value
                    Me.SendPropertyChanged("CREATE_USERID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_TIMESTAMP", DbType:="DateTime")> _
        Public Property UPDATE_TIMESTAMP As Nullable(Of Date)
            Get
                Return Me._UPDATE_TIMESTAMP
            End Get
            Set(value As Nullable(Of Date))
                ' Nullable Equals treats two empty values as equal and an empty value as unequal
                ' to any date. So Nothing to a date notifies, but Nothing to Nothing does not.
                If (Me._UPDATE_TIMESTAMP.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._UPDATE_TIMESTAMP = value
                    Me.SendPropertyChanged("UPDATE_TIMESTAMP")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_USERID", DbType:="NVarChar(128)")> _
        Public Property UPDATE_USERID As String
            Get
                Return Me._UPDATE_USERID
            End Get
            Set(value As String)
                If (String.Equals(Me._UPDATE_USERID, value) = false) Then
                    Me.SendPropertyChanging
                    Me._UPDATE_USERID = value
                    Me.SendPropertyChanged("UPDATE_USERID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Pairs this row's DATASET_ID with the Dataset's DATASET_ID. This side holds the foreign
        ''' key.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="DATASET_DATASETS_SITES_X_REF", Storage:="_DATASET", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID", IsForeignKey:=true)> _
        Public Property DATASET As Dataset
            Get
                Return Me._DATASET.Entity
            End Get
            Set(value As Dataset)
                Dim previousValue As Dataset = Me._DATASET.Entity
                ' The second test lets an assignment through even when it matches the current
                ' value, provided the reference was never loaded or assigned. For example, setting
                ' Nothing on a new row still runs, marks the reference assigned and sets
                ' DATASET_ID to 0.
                If ((Object.Equals(previousValue, value) = false) _
                            OrElse (Me._DATASET.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        ' The reference is cleared before this row is removed from the old
                        ' parent's collection, so the row is not left pointing at a parent that no
                        ' longer lists it.
                        Me._DATASET.Entity = Nothing
                        previousValue.DATASETS_SITES_X_REFs.Remove(Me)
                    End If
                    Me._DATASET.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' The row joins the new parent's collection, and the parent's key is
                        ' written straight to the field. The DATASET_ID setter is bypassed because
                        ' it would throw now that the reference has a value.
                        value.DATASETS_SITES_X_REFs.Add(Me)
                        Me._DATASET_ID = value.DATASET_ID
                    Else
                        ' Nothing converts to the Integer default, so detaching the parent leaves
                        ' DATASET_ID at 0.
                        Me._DATASET_ID = CType(Nothing, Integer)
                    End If
                    Me.SendPropertyChanged("DATASET")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SITE_DATASETS_SITES_X_REF", Storage:="_SITE", ThisKey:="SITE_ID", OtherKey:="SITE_ID", IsForeignKey:=true)> _
        Public Property SITE As SITE
            Get
                Return Me._SITE.Entity
            End Get
            Set(value As SITE)
                Dim previousValue As SITE = Me._SITE.Entity
                ' Same flow as DATASET: detach from the old SITE, attach to the new one, then copy
                ' its SITE_ID or reset it to 0.
                If ((Object.Equals(previousValue, value) = false) _
                            OrElse (Me._SITE.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._SITE.Entity = Nothing
                        previousValue.DATASETS_SITES_X_REFs.Remove(Me)
                    End If
                    Me._SITE.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.DATASETS_SITES_X_REFs.Add(Me)
                        Me._SITE_ID = value.SITE_ID
                    Else
                        Me._SITE_ID = CType(Nothing, Integer)
                    End If
                    Me.SendPropertyChanged("SITE")
                End If
            End Set
        End Property

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Overridable, so a subclass can change how or whether change notices are sent.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' Unlike the changing event, this one names the property and builds a fresh argument
        ''' object on each call.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(propertyName As [String])
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

    End Class

End Namespace
