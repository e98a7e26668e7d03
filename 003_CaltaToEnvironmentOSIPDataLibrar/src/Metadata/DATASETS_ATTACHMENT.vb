' Maps one row of the dbo.DATASETS_ATTACHMENTS table to a LINQ to SQL entity that records an
' attachment's title, name, type, size, MIME type and audit stamps for a Dataset. Every setter
' compares the new value with the stored one. Only when they differ does it call
' SendPropertyChanging, write the field, then call SendPropertyChanged with the property name, so
' the change tracker sees the entity before each edit. The DATASET association and the DATASET_ID
' column share state. Setting DATASET moves this attachment between parents' DATASETS_ATTACHMENTs
' collections and copies the key, while DATASET_ID refuses direct changes once the reference is
' loaded or assigned.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Metadata
    
    '''<summary>
    '''DATASETS_ATTACHMENT ORM Class
    '''</summary>
    <Table(Name:="dbo.DATASETS_ATTACHMENTS")>  _
    Public Class DATASETS_ATTACHMENT
        Implements INotifyPropertyChanging, INotifyPropertyChanged
        ''' <summary>
        ''' One shared argument object with an empty property name serves every PropertyChanging
        ''' raise, so nothing is allocated per set and handlers cannot tell which property is about
        ''' to change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        Private _DATASET_ATTACHMENTS_ID As Integer
        
        Private _DATASET_ID As Integer
        
        Private _ATTACHMENT_TITLE As String
        
        Private _ATTACHMENT_NAME As String
        
        Private _ATTACHMENT_TYPE As String
        
        Private _ATTACHMENT_SIZE As System.Nullable(Of Integer)
        
        Private _MIME_TYPE As String
        
        Private _CREATE_TIMESTAMP As Date
        
        Private _CREATE_USERID As String
        
        Private _UPDATE_TIMESTAMP As System.Nullable(Of Date)
        
        Private _UPDATE_USERID As String
        
        ''' <summary>
        ''' Holds the parent Dataset, either loaded through the data context or assigned through the
        ''' DATASET property; its HasLoadedOrAssignedValue flag guards changes to DATASET_ID.
        ''' </summary>
        Private _DATASET As EntityRef(Of Dataset)
        
        Public Sub New()
            MyBase.New
            Me._DATASET = New EntityRef(Of Dataset)
        End Sub
        
        ''' <summary>
        ''' Identity key filled by the database; AutoSync.OnInsert reads the generated value back
        ''' into this field after an insert, so a new attachment reads 0 until it is submitted.
        ''' </summary>
        <Column(Storage:="_DATASET_ATTACHMENTS_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property DATASET_ATTACHMENTS_ID() As Integer
            Get
                Return Me._DATASET_ATTACHMENTS_ID
            End Get
            Set
                ' Equal values return without raising events, so reassigning the same key leaves
                ' the entity unmarked.
                If ((Me._DATASET_ATTACHMENTS_ID = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._DATASET_ATTACHMENTS_ID = value
                    Me.SendPropertyChanged("DATASET_ATTACHMENTS_ID")
                End If
            End Set
        End Property
        
        <Column(Storage:="_DATASET_ID", DbType:="Int NOT NULL")>  _
        Public Property DATASET_ID() As Integer
            Get
                Return Me._DATASET_ID
            End Get
            Set
                If ((Me._DATASET_ID = value)  _
                            = false) Then
                    ' Once the parent reference is loaded or assigned, the key belongs to DATASET
                    ' and changing it here would leave the two disagreeing; move the attachment by
                    ' setting DATASET instead.
                    If Me._DATASET.HasLoadedOrAssignedValue Then
                        Throw New ForeignKeyReferenceAlreadyHasValueException()
                    End If
                    Me.SendPropertyChanging
                    Me._DATASET_ID = value
                    Me.SendPropertyChanged("DATASET_ID")
                End If
            End Set
        End Property
        
        <Column(Storage:="_ATTACHMENT_TITLE", DbType:="NVarChar(200)")>  _
        Public Property ATTACHMENT_TITLE() As String
            Get
                Return Me._ATTACHMENT_TITLE
            End Get
            Set
                ' Shared String.Equals treats two Nothing values as equal without throwing, but
                ' Nothing and an empty string as different, so switching between them still raises
                ' both events.
                If (String.Equals(Me._ATTACHMENT_TITLE, value) = false) Then
                    Me.SendPropertyChanging
                    Me._ATTACHMENT_TITLE = value
                    Me.SendPropertyChanged("ATTACHMENT_TITLE")
                End If
            End Set
        End Property
        
        <Column(Storage:="_ATTACHMENT_NAME", DbType:="NVarChar(MAX)")>  _
        Public Property ATTACHMENT_NAME() As String
            Get
                Return Me._ATTACHMENT_NAME
            End Get
            Set
                If (String.Equals(Me._ATTACHMENT_NAME, value) = false) Then
                    Me.SendPropertyChanging
                    Me._ATTACHMENT_NAME = value
                    Me.SendPropertyChanged("ATTACHMENT_NAME")
                End If
            End Set
        End Property
        
        <Column(Storage:="_ATTACHMENT_TYPE", DbType:="NVarChar(100)")>  _
        Public Property ATTACHMENT_TYPE() As String
            Get
                Return Me._ATTACHMENT_TYPE
            End Get
            Set
                If (String.Equals(Me._ATTACHMENT_TYPE, value) = false) Then
                    Me.SendPropertyChanging
                    Me._ATTACHMENT_TYPE = value
                    Me.SendPropertyChanged("ATTACHMENT_TYPE")
                End If
            End Set
        End Property
        
        <Column(Storage:="_ATTACHMENT_SIZE", DbType:="Int")>  _
        Public Property ATTACHMENT_SIZE() As System.Nullable(Of Integer)
            Get
                Return Me._ATTACHMENT_SIZE
            End Get
            Set
                ' Nullable Equals counts two empty values as equal and an empty value as unequal
                ' to any number, including 0.
                If (Me._ATTACHMENT_SIZE.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._ATTACHMENT_SIZE = value
                    Me.SendPropertyChanged("ATTACHMENT_SIZE")
                End If
            End Set
        End Property
        
        <Column(Storage:="_MIME_TYPE", DbType:="NVarChar(MAX)")>  _
        Public Property MIME_TYPE() As String
            Get
                Return Me._MIME_TYPE
            End Get
            Set
                If (String.Equals(Me._MIME_TYPE, value) = false) Then
                    Me.SendPropertyChanging
                    Me._MIME_TYPE = value
                    Me.SendPropertyChanged("MIME_TYPE")
                End If
            End Set
        End Property
        
        <Column(Storage:="_CREATE_TIMESTAMP", DbType:="DateTime NOT NULL")>  _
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
        
        ''' <summary>
        ''' The mapping declares the column non-nullable, yet this setter stores Nothing like any
        ''' other value; nothing here rejects it before submit.
        ''' </summary>
        <Column(Storage:="_CREATE_USERID", DbType:="NVarChar(128) NOT NULL", CanBeNull:=false)>  _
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
        
        <Column(Storage:="_UPDATE_TIMESTAMP", DbType:="DateTime")>  _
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
        
        <Column(Storage:="_UPDATE_USERID", DbType:="NVarChar(128)")>  _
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
        
        <Association(Name:="DATASET_DATASETS_ATTACHMENT", Storage:="_DATASET", ThisKey:="DATASET_ID", OtherKey:="DATASET_ID", IsForeignKey:=true)>  _
        Public Property DATASET() As Dataset
            Get
                Return Me._DATASET.Entity
            End Get
            Set
                Dim previousValue As Dataset = Me._DATASET.Entity
                ' The second condition lets the first assignment through even when the value
                ' matches, for example setting Nothing on a fresh instance whose reference was
                ' never assigned.
                If ((Object.Equals(previousValue, value) = false)  _
                            OrElse (Me._DATASET.HasLoadedOrAssignedValue = false)) Then
                    Me.SendPropertyChanging
                    If ((Not (previousValue) Is Nothing) _
                                = true) Then
                        ' The stored reference is cleared before the old parent's collection drops
                        ' this attachment, so it no longer points at the old parent while that
                        ' removal runs.
                        Me._DATASET.Entity = Nothing
                        previousValue.DATASETS_ATTACHMENTs.Remove(Me)
                    End If
                    Me._DATASET.Entity = value
                    If ((Not (value) Is Nothing)  _
                                = true) Then
                        value.DATASETS_ATTACHMENTs.Add(Me)
                        ' The key is written to the field, not through DATASET_ID, because that
                        ' setter would throw now that the reference is assigned; a Dataset whose
                        ' DATASET_ID is 7 leaves this attachment's DATASET_ID at 7.
                        Me._DATASET_ID = value.DATASET_ID
                    Else
                        ' Clearing the parent resets the key to Integer's default, 0.
                        Me._DATASET_ID = CType(Nothing, Integer)
                    End If
                    Me.SendPropertyChanged("DATASET")
                End If
            End Set
        End Property
        
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is the delegate Visual Basic generates behind the event; it is
            ' Nothing while no handler is attached, so the raise is skipped.
            If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                        = true) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                        = true) Then
                ' A new argument object is built per raise because each one carries the changed
                ' property's name.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
