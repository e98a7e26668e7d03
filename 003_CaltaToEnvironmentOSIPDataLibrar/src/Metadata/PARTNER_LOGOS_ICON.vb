' Maps one row of dbo.PARTNER_LOGOS_ICONS to a LINQ to SQL entity holding an image's binary data
' with its name, description, alt text, type code, MIME type and audit stamps. Scalar setters
' follow one pattern: skip when the value is unchanged, otherwise raise PropertyChanging, store,
' and raise PropertyChanged by name. ReportingSources and DATASETS_PARTNER_LOGOS_ICONS_X_REFs are
' EntitySets joined on PARTNER_LOGOS_ICONS_ID. The constructor wires each set to attach and detach
' callbacks, which set the child's PARTNER_LOGOS_ICON back-reference whenever an item enters or
' leaves the set.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

Namespace Metadata
    
    '''<summary>
    '''PARTNER_LOGOS_ICON ORM Class
    '''</summary>
    <Table(Name:="dbo.PARTNER_LOGOS_ICONS")>  _
    Public Class PARTNER_LOGOS_ICON
        Implements INotifyPropertyChanging, INotifyPropertyChanged
        ''' <summary>
        ''' Reused for every PropertyChanging raise; its empty name means handlers learn only that
        ''' some property of this icon is about to change.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
        
        Private _PARTNER_LOGOS_ICONS_ID As Integer
        
        Private _IMAGE_NAME As String
        
        Private _IMAGE_DESCRIPTION As String
        
        Private _IMAGE_DATA As Binary
        
        Private _IMAGE_ALT As String
        
        Private _IMAGE_TYPE As System.Nullable(Of Integer)
        
        Private _MIME_TYPE As String
        
        Private _CREATE_TIMESTAMP As Date
        
        Private _CREATE_USERID As String
        
        Private _UPDATE_TIMESTAMP As System.Nullable(Of Date)
        
        Private _UPDATE_USERID As String
        
        ''' <summary>
        ''' Children whose PARTNER_LOGOS_ICONS_ID matches this icon's key, per the association
        ''' below; when the entity comes from a data context the set can load them on first use.
        ''' </summary>
        Private _ReportingSources As EntitySet(Of ReportingSource)
        
        Private _DATASETS_PARTNER_LOGOS_ICONS_X_REFs As EntitySet(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF)
        
        Public Sub New()
            MyBase.New
            ' Each set is created here with callbacks bound to this instance, so adding an item
            ' runs the matching attach method and removing one runs detach; both sets exist before
            ' any property is read.
            Me._ReportingSources = New EntitySet(Of ReportingSource)(AddressOf Me.attach_ReportingSources, AddressOf Me.detach_ReportingSources)
            Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFs = New EntitySet(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF)(AddressOf Me.attach_DATASETS_PARTNER_LOGOS_ICONS_X_REFs, AddressOf Me.detach_DATASETS_PARTNER_LOGOS_ICONS_X_REFs)
        End Sub
        
        ''' <summary>
        ''' Identity key generated by the database and copied back on insert; child rows reference
        ''' it through the two associations.
        ''' </summary>
        <Column(Storage:="_PARTNER_LOGOS_ICONS_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
        Public Property PARTNER_LOGOS_ICONS_ID() As Integer
            Get
                Return Me._PARTNER_LOGOS_ICONS_ID
            End Get
            Set
                If ((Me._PARTNER_LOGOS_ICONS_ID = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._PARTNER_LOGOS_ICONS_ID = value
                    Me.SendPropertyChanged("PARTNER_LOGOS_ICONS_ID")
                End If
            End Set
        End Property
        
        <Column(Storage:="_IMAGE_NAME", DbType:="NVarChar(MAX)")>  _
        Public Property IMAGE_NAME() As String
            Get
                Return Me._IMAGE_NAME
            End Get
            Set
                If (String.Equals(Me._IMAGE_NAME, value) = false) Then
                    Me.SendPropertyChanging
                    Me._IMAGE_NAME = value
                    Me.SendPropertyChanged("IMAGE_NAME")
                End If
            End Set
        End Property
        
        <Column(Storage:="_IMAGE_DESCRIPTION", DbType:="NVarChar(MAX)")>  _
        Public Property IMAGE_DESCRIPTION() As String
            Get
                Return Me._IMAGE_DESCRIPTION
            End Get
            Set
                If (String.Equals(Me._IMAGE_DESCRIPTION, value) = false) Then
                    Me.SendPropertyChanging
                    Me._IMAGE_DESCRIPTION = value
                    Me.SendPropertyChanged("IMAGE_DESCRIPTION")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' UpdateCheck.Never keeps this large column out of the optimistic concurrency comparison
        ''' on update, so a changed image in the database does not by itself cause a conflict.
        ''' </summary>
        <Column(Storage:="_IMAGE_DATA", DbType:="VarBinary(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
        Public Property IMAGE_DATA() As Binary
            Get
                Return Me._IMAGE_DATA
            End Get
            Set
                ' Object.Equals handles Nothing on either side and otherwise defers to Binary's
                ' own equality, which compares the bytes.
                If (Object.Equals(Me._IMAGE_DATA, value) = false) Then
                    Me.SendPropertyChanging
                    Me._IMAGE_DATA = value
                    Me.SendPropertyChanged("IMAGE_DATA")
                End If
            End Set
        End Property
        
        <Column(Storage:="_IMAGE_ALT", DbType:="NVarChar(50)")>  _
        Public Property IMAGE_ALT() As String
            Get
                Return Me._IMAGE_ALT
            End Get
            Set
                If (String.Equals(Me._IMAGE_ALT, value) = false) Then
                    Me.SendPropertyChanging
                    Me._IMAGE_ALT = value
                    Me.SendPropertyChanged("IMAGE_ALT")
                End If
            End Set
        End Property
        
        <Column(Storage:="_IMAGE_TYPE", DbType:="Int")>  _
        Public Property IMAGE_TYPE() As System.Nullable(Of Integer)
            Get
                Return Me._IMAGE_TYPE
            End Get
            Set
                ' Two empty Nullable values match, so clearing an already empty IMAGE_TYPE raises
                ' nothing.
                If (Me._IMAGE_TYPE.Equals(value) = false) Then
                    Me.SendPropertyChanging
                    Me._IMAGE_TYPE = value
                    Me.SendPropertyChanged("IMAGE_TYPE")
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
                ' Date equality compares the full value, so even a one-tick difference counts as a
                ' change.
                If ((Me._CREATE_TIMESTAMP = value)  _
                            = false) Then
                    Me.SendPropertyChanging
                    Me._CREATE_TIMESTAMP = value
                    Me.SendPropertyChanged("CREATE_TIMESTAMP")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declared non-nullable in the mapping, though the setter stores Nothing without
        ''' complaint.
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
                ' Nullable Equals compares presence and value, so going from a stamp to Nothing or
                ' back raises both events.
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
        
        <Association(Name:="PARTNER_LOGOS_ICON_ReportingSource", Storage:="_ReportingSources", ThisKey:="PARTNER_LOGOS_ICONS_ID", OtherKey:="PARTNER_LOGOS_ICONS_ID")>  _
        Public Property ReportingSources() As EntitySet(Of ReportingSource)
            Get
                Return Me._ReportingSources
            End Get
            Set
                ' Assign keeps this same EntitySet instance, with its callbacks, and replaces its
                ' contents with the items of value rather than swapping in the caller's
                ' collection.
                Me._ReportingSources.Assign(value)
            End Set
        End Property
        
        <Association(Name:="PARTNER_LOGOS_ICON_DATASETS_PARTNER_LOGOS_ICONS_X_REF", Storage:="_DATASETS_PARTNER_LOGOS_ICONS_X_REFs", ThisKey:="PARTNER_LOGOS_ICONS_ID", OtherKey:="PARTNER_LOGOS_ICONS_ID")>  _
        Public Property DATASETS_PARTNER_LOGOS_ICONS_X_REFs() As EntitySet(Of DATASETS_PARTNER_LOGOS_ICONS_X_REF)
            Get
                Return Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFs
            End Get
            Set
                ' Same replacement as ReportingSources, applied to the cross-reference rows.
                Me._DATASETS_PARTNER_LOGOS_ICONS_X_REFs.Assign(value)
            End Set
        End Property
        
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        Protected Overridable Sub SendPropertyChanging()
            ' PropertyChangingEvent is the hidden delegate behind the event and is Nothing until a
            ' handler subscribes, in which case nothing is raised.
            If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                        = true) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub
        
        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                        = true) Then
                ' Carries the property name so handlers can react to the specific column that
                ' changed.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs when a ReportingSource is added to this icon's set; this icon announces a change
        ''' first, then the child is pointed at it, so both ends of the link agree.
        ''' </summary>
        Private Sub attach_ReportingSources(ByVal entity As ReportingSource)
            Me.SendPropertyChanging
            entity.PARTNER_LOGOS_ICON = Me
        End Sub
        
        Private Sub detach_ReportingSources(ByVal entity As ReportingSource)
            Me.SendPropertyChanging
            ' Clears the child's back-reference when it leaves the set, so the child no longer
            ' names this icon as its owner.
            entity.PARTNER_LOGOS_ICON = Nothing
        End Sub
        
        Private Sub attach_DATASETS_PARTNER_LOGOS_ICONS_X_REFs(ByVal entity As DATASETS_PARTNER_LOGOS_ICONS_X_REF)
            Me.SendPropertyChanging
            ' Same attach step for cross-reference rows: the child's PARTNER_LOGOS_ICON is set to
            ' this icon.
            entity.PARTNER_LOGOS_ICON = Me
        End Sub
        
        Private Sub detach_DATASETS_PARTNER_LOGOS_ICONS_X_REFs(ByVal entity As DATASETS_PARTNER_LOGOS_ICONS_X_REF)
            Me.SendPropertyChanging
            ' Removing a cross-reference row from the set clears its PARTNER_LOGOS_ICON.
            entity.PARTNER_LOGOS_ICON = Nothing
        End Sub
    End Class
    
End Namespace
