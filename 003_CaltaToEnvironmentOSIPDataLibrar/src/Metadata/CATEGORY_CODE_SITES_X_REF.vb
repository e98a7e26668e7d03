' A LINQ to SQL entity for rows of dbo.CATEGORY_CODE_SITES_X_REFS, each row linking one category
' code to one site. Every column property writes its backing field only when the value really
' changes, raising PropertyChanging before the write and PropertyChanged after it, so a change
' tracker can snapshot the entity first. Each foreign key is held twice: as a raw key field and as
' an EntityRef association. Setting an association copies the related entity's key into the raw
' field and keeps that entity's CATEGORY_CODE_SITES_X_REFs collection in step. Setting a raw key
' after its association is loaded or assigned throws, so callers must change the link through the
' association from then on.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Metadata

    <Table(Name:="dbo.CATEGORY_CODE_SITES_X_REFS")> _
    Public Class CATEGORY_CODE_SITES_X_REF
        Implements INotifyPropertyChanging, INotifyPropertyChanged

        ''' <summary>
        ''' One shared args object with an empty property name is reused for every PropertyChanging
        ''' event, so nothing is allocated per change. Listeners learn only that some property is
        ''' about to change, not which one.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = _
            New PropertyChangingEventArgs(String.Empty)

        Private _CATEGORY_CODE_SITE_ID As Integer

        Private _CATEGORY_CODE As String

        Private _SITE_ID As Integer

        Private _CREATE_TIMESTAMP As Date

        Private _CREATE_USERID As String

        Private _UPDATE_TIMESTAMP As System.Nullable(Of Date)

        Private _UPDATE_USERID As String

        ''' <summary>
        ''' Named with a trailing 1 because CATEGORY_CODE already names the string key column.
        ''' </summary>
        Private _CATEGORY_CODE1 As EntityRef(Of CATEGORY_CODE)

        Private _SITE As EntityRef(Of SITE)

        Public Sub New()
            MyBase.New()
            ' Fresh EntityRefs have no loaded or assigned value, so the raw key setters may be
            ' used freely until an association is set or loaded.
            _CATEGORY_CODE1 = New EntityRef(Of CATEGORY_CODE)()
            _SITE = New EntityRef(Of SITE)()
        End Sub

        ''' <summary>
        ''' The key is generated by the database. AutoSync.OnInsert copies the generated value back
        ''' into the field after an insert, so a new row reads 0 until changes are submitted.
        ''' </summary>
        <Column(Storage:="_CATEGORY_CODE_SITE_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property CATEGORY_CODE_SITE_ID() As Integer
            Get
                Return _CATEGORY_CODE_SITE_ID
            End Get
            Set(value As Integer)
                ' Assigning the current value raises no events, so the tracker does not mark the
                ' entity as changed.
                If ((_CATEGORY_CODE_SITE_ID = value) _
                            = False) Then
                    SendPropertyChanging()
                    _CATEGORY_CODE_SITE_ID = value
                    SendPropertyChanged("CATEGORY_CODE_SITE_ID")
                End If
            End Set
        End Property

        <Column(Storage:="_CATEGORY_CODE", DbType:="NVarChar(5) NOT NULL", CanBeNull:=False)> _
        Public Property CATEGORY_CODE() As String
            Get
                Return _CATEGORY_CODE
            End Get
            Set(value As String)
                ' The shared String.Equals accepts Nothing on either side, so Nothing replaced by
                ' Nothing is not a change.
                If (String.Equals(_CATEGORY_CODE, value) = False) Then
                    ' Once the association holds an entity, it owns the key, and a direct edit
                    ' would leave the two disagreeing. Change CATEGORY_CODE1 instead.
                    If Me._CATEGORY_CODE1.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException
                    End If
                    SendPropertyChanging()
                    _CATEGORY_CODE = value
                    SendPropertyChanged("CATEGORY_CODE")
                End If
            End Set
        End Property

        <Column(Storage:="_SITE_ID", DbType:="Int NOT NULL")> _
        Public Property SITE_ID() As Integer
            Get
                Return _SITE_ID
            End Get
            Set(value As Integer)
                If ((_SITE_ID = value) _
                            = False) Then
                    If Me._SITE.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException
                    End If
                    SendPropertyChanging()
                    _SITE_ID = value
                    SendPropertyChanged("SITE_ID")
                End If
            End Set
        End Property

        <Column(Storage:="_CREATE_TIMESTAMP", DbType:="DateTime NOT NULL")> _
        Public Property CREATE_TIMESTAMP() As Date
            Get
                Return _CREATE_TIMESTAMP
            End Get
            Set(value As Date)
                ' Date is a value type, so <> compares the two instants directly.
                If (_CREATE_TIMESTAMP <> value) Then
                    SendPropertyChanging()
                    _CREATE_TIMESTAMP = value
                    SendPropertyChanged("CREATE_TIMESTAMP")
                End If
            End Set
        End Property

        <Column(Storage:="_CREATE_USERID", DbType:="NVarChar(128) NOT NULL", CanBeNull:=False)> _
        Public Property CREATE_USERID() As String
            Get
                Return _CREATE_USERID
            End Get
            Set(value As String)
                If (String.Equals(_CREATE_USERID, value) = False) Then
                    SendPropertyChanging()
                    _CREATE_USERID = value
                    SendPropertyChanged("CREATE_USERID")
                End If
            End Set
        End Property

        <Column(Storage:="_UPDATE_TIMESTAMP", DbType:="DateTime")> _
        Public Property UPDATE_TIMESTAMP() As System.Nullable(Of Date)
            Get
                Return _UPDATE_TIMESTAMP
            End Get
            Set(value As System.Nullable(Of Date))
                ' Nullable Equals treats two Nothing values as equal and Nothing against a date as
                ' different. For example, going from Nothing to a date raises both events.
                If (_UPDATE_TIMESTAMP.Equals(value) = False) Then
                    SendPropertyChanging()
                    _UPDATE_TIMESTAMP = value
                    SendPropertyChanged("UPDATE_TIMESTAMP")
                End If
            End Set
        End Property

        <Column(Storage:="_UPDATE_USERID", DbType:="NVarChar(128)")> _
        Public Property UPDATE_USERID() As String
            Get
                Return _UPDATE_USERID
            End Get
            Set(value As String)
                If (String.Equals(_UPDATE_USERID, value) = False) Then
                    SendPropertyChanging()
                    _UPDATE_USERID = value
                    SendPropertyChanged("UPDATE_USERID")
                End If
            End Set
        End Property

        <Association(Name:="CATEGORY_CODE_CATEGORY_CODE_SITES_X_REF", Storage:="_CATEGORY_CODE1", ThisKey:="CATEGORY_CODE", OtherKey:="CATEGORY_CODE", IsForeignKey:=True)> _
        Public Property CATEGORY_CODE1() As CATEGORY_CODE
            Get
                Return _CATEGORY_CODE1.Entity
            End Get
            Set(value As CATEGORY_CODE)
                Dim previousValue As CATEGORY_CODE = _CATEGORY_CODE1.Entity
                ' The OrElse lets a first assignment proceed even when it equals the current
                ' value. For example, assigning Nothing to a new entity still marks the reference
                ' as assigned and sets the key to Nothing.
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (_CATEGORY_CODE1.HasLoadedOrAssignedValue = False)) Then
                    SendPropertyChanging()
                    If (Not (previousValue) Is Nothing) Then
                        ' The reference is emptied before this row leaves the old category's
                        ' collection, so this side no longer points at the old parent during the
                        ' removal.
                        _CATEGORY_CODE1.Entity = Nothing
                        previousValue.CATEGORY_CODE_SITES_X_REFs.Remove(Me)
                    End If
                    _CATEGORY_CODE1.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.CATEGORY_CODE_SITES_X_REFs.Add(Me)
                        ' Writes the backing field, not the CATEGORY_CODE property, because that
                        ' setter would now throw, since the reference has an assigned value.
                        _CATEGORY_CODE = value.CATEGORY_CODE
                    Else
                        ' Detaching clears the key together with the association, so the two stay
                        ' consistent.
                        _CATEGORY_CODE = Nothing
                    End If
                    SendPropertyChanged("CATEGORY_CODE1")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Works the same way as CATEGORY_CODE1, but for the site link and SITE_ID.
        ''' </summary>
        <Association(Name:="SITE_CATEGORY_CODE_SITES_X_REF", Storage:="_SITE", ThisKey:="SITE_ID", OtherKey:="SITE_ID", IsForeignKey:=True)> _
        Public Property SITE() As SITE
            Get
                Return _SITE.Entity
            End Get
            Set(value As SITE)
                Dim previousValue As SITE = _SITE.Entity
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (_SITE.HasLoadedOrAssignedValue = False)) Then
                    SendPropertyChanging()
                    If (Not (previousValue) Is Nothing) Then
                        _SITE.Entity = Nothing
                        previousValue.CATEGORY_CODE_SITES_X_REFs.Remove(Me)
                    End If
                    _SITE.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.CATEGORY_CODE_SITES_X_REFs.Add(Me)
                        _SITE_ID = value.SITE_ID
                    Else
                        ' CType(Nothing, Integer) is 0, so detaching the site sets SITE_ID to 0
                        ' rather than a null.
                        _SITE_ID = CType(Nothing, Integer)
                    End If
                    SendPropertyChanged("SITE")
                End If
            End Set
        End Property

        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanging()
            ' The compiler-generated PropertyChangingEvent field is Nothing while there are no
            ' subscribers, and then nothing is raised.
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(propertyName As String)
            If ((Me.PropertyChangedEvent Is Nothing) = False) Then
                ' Unlike the changing event, each notification gets new args that carry the
                ' property's name, so listeners can tell which value changed.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
