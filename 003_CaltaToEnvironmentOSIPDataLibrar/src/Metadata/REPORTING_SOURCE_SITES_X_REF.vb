' Maps one row of dbo.REPORTING_SOURCE_SITES_X_REFS for LINQ to SQL. The row joins a
' ReportingSource to a SITE through two integer foreign keys and records who created and updated
' it, and when. Changes flow through the property setters, which notify before and after each
' write so a DataContext can track them. The ReportingSource and SITE properties each keep a
' lazily loaded reference, its matching key column and the parent's REPORTING_SOURCE_SITES_X_REFs
' collection consistent. Assigning a key directly is allowed only while the corresponding
' reference is still empty.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Namespace Metadata
    <Table(Name:="dbo.REPORTING_SOURCE_SITES_X_REFS")> _
    Public Class REPORTING_SOURCE_SITES_X_REF
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        ''' <summary>
        ''' Reused for every PropertyChanging raise, so the event never identifies the member about
        ''' to change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Public Sub New()
            MyBase.New()
            Me._ReportingSource = CType(Nothing, EntityRef(Of ReportingSource))
            ' Both references start with nothing loaded or assigned, so the key setters accept
            ' direct assignment until a parent entity is attached.
            Me._SITE = CType(Nothing, EntityRef(Of SITE))
        End Sub

        Private _REPORTING_SOURCE_SITE_ID As Integer

        Private _REPORTING_SOURCE_ID As Integer

        Private _SITE_ID As Integer

        Private _CREATE_TIMESTAMP As Date

        Private _CREATE_USERID As String

        Private _UPDATE_TIMESTAMP As Nullable(Of Date)

        Private _UPDATE_USERID As String

        Private _ReportingSource As EntityRef(Of ReportingSource)

        Private _SITE As EntityRef(Of SITE)

        ''' <summary>
        ''' The key is database-generated identity and is refreshed from the database after insert
        ''' because of AutoSync.OnInsert. Before submission it reads 0 unless it was assigned.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REPORTING_SOURCE_SITE_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)> _
        Public Property REPORTING_SOURCE_SITE_ID As Integer
            Get
                Return Me._REPORTING_SOURCE_SITE_ID
            End Get
            Set(value As Integer)
                ' The equality guard keeps repeated assignment of the same value from raising
                ' events or flagging the row as changed.
                If ((Me._REPORTING_SOURCE_SITE_ID = value) _
                            = False) Then
                    ' Raising Changing first lets a tracker snapshot the original values before
                    ' the field is overwritten.
                    Me.SendPropertyChanging
                    Me._REPORTING_SOURCE_SITE_ID = value
                    Me.SendPropertyChanged("REPORTING_SOURCE_SITE_ID")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REPORTING_SOURCE_ID", DbType:="Int NOT NULL")> _
        Public Property REPORTING_SOURCE_ID As Integer
            Get
                Return Me._REPORTING_SOURCE_ID
            End Get
            Set(value As Integer)
                If ((Me._REPORTING_SOURCE_ID = value) _
                            = False) Then
                    ' With ReportingSource already attached, a new key would contradict the
                    ' attached entity, so the setter throws
                    ' ForeignKeyReferenceAlreadyHasValueException. Change the parent through the
                    ' ReportingSource property instead.
                    If Me._ReportingSource.HasLoadedOrAssignedValue Then
                        Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging
                    Me._REPORTING_SOURCE_ID = value
                    Me.SendPropertyChanged("REPORTING_SOURCE_ID")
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
                    ' The same guard applies to SITE: a direct SITE_ID change is refused once the
                    ' SITE reference has a value.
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
                ' Only a timestamp that differs from the stored one triggers the notifications.
                If Not (Date.Compare(Me._CREATE_TIMESTAMP, value) = 0) Then
                    Me.SendPropertyChanging
                    Me._CREATE_TIMESTAMP = value
                    Me.SendPropertyChanged("CREATE_TIMESTAMP")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_USERID", DbType:="NVarChar(128) NOT NULL", CanBeNull:=false)> _
        Public Property CREATE_USERID As String
            Get
                Return Me._CREATE_USERID
            End Get
            Set(value As String)
                ' The shared String.Equals handles Nothing on either side, and two Nothing values
                ' count as unchanged.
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
                ' Comparing Nullable values means clearing a set timestamp, or setting a cleared
                ' one, counts as a change.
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
        ''' The foreign key column REPORTING_SOURCE_ID maps to a differently named key on the
        ''' parent, ReportingSourceID, which the setter copies below.
        ''' </summary>
        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ReportingSource_REPORTING_SOURCE_SITES_X_REF", Storage:="_ReportingSource", ThisKey:="REPORTING_SOURCE_ID", OtherKey:="ReportingSourceID", IsForeignKey:=true)> _
        Public Property ReportingSource As ReportingSource
            Get
                Return Me._ReportingSource.Entity
            End Get
            Set(value As ReportingSource)
                Dim previousValue As ReportingSource = Me._ReportingSource.Entity
                ' The setter also proceeds when the value is unchanged but the reference has never
                ' been loaded or assigned. So the first assignment, even of Nothing, always runs
                ' and records the reference as assigned.
                If ((Object.Equals(previousValue, value) = false) _
                            OrElse (Me._ReportingSource.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        ' The row is unhooked from the previous parent before the new one is
                        ' stored, and its reference is cleared before it leaves that parent's
                        ' collection.
                        Me._ReportingSource.Entity = Nothing
                        previousValue.REPORTING_SOURCE_SITES_X_REFs.Remove(Me)
                    End If
                    Me._ReportingSource.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.REPORTING_SOURCE_SITES_X_REFs.Add(Me)
                        ' The key field is written directly rather than through
                        ' REPORTING_SOURCE_ID, whose setter would reject the change now that the
                        ' reference is set. For example, attaching a parent whose
                        ' ReportingSourceID is 7 leaves REPORTING_SOURCE_ID at 7.
                        Me._REPORTING_SOURCE_ID = value.ReportingSourceID
                    Else
                        ' Clearing the parent resets the key to 0, the Integer default.
                        Me._REPORTING_SOURCE_ID = CType(Nothing, Integer)
                    End If
                    Me.SendPropertyChanged("ReportingSource")
                End If
            End Set
        End Property

        <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SITE_REPORTING_SOURCE_SITES_X_REF", Storage:="_SITE", ThisKey:="SITE_ID", OtherKey:="SITE_ID", IsForeignKey:=true)> _
        Public Property SITE As SITE
            Get
                Return Me._SITE.Entity
            End Get
            Set(value As SITE)
                Dim previousValue As SITE = Me._SITE.Entity
                ' This follows the same detach, attach and key-copy order as ReportingSource,
                ' using the SITE's SITE_ID as the key value.
                If ((Object.Equals(previousValue, value) = false) _
                            OrElse (Me._SITE.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If (Not (previousValue) Is Nothing) Then
                        Me._SITE.Entity = Nothing
                        previousValue.REPORTING_SOURCE_SITES_X_REFs.Remove(Me)
                    End If
                    Me._SITE.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' The SITE's own REPORTING_SOURCE_SITES_X_REFs collection gains this row,
                        ' so navigation from either side stays consistent.
                        value.REPORTING_SOURCE_SITES_X_REFs.Add(Me)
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
        ''' This is the single place every setter calls before a write, and a subclass may override
        ''' it.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' The event is raised only when a handler is attached, and it carries the name of the
        ''' property that was just written.
        ''' </summary>
        Protected Overridable Sub SendPropertyChanged(propertyName As [String])
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub

    End Class

End Namespace
