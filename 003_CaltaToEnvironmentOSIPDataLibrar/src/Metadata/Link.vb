' Maps rows of dbo.LINKS for LINQ to SQL: a generated integer key, an optional name, a required
' URL, and the DatasetLink rows that join the link to datasets. Setters raise changing and changed
' notifications only on a real change. The DatasetLinks set works together with DatasetLink.Link.
' The attach and detach handlers here assign that property, and that property's setter adds itself
' to or removes itself from this set. The guards on both sides stop the round trip after one pass.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace Metadata

    <Table(Name:="dbo.LINKS")> _
    Public Class Link
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Feature Fields"
        Private _LinkID As Integer
        Private _Name As String
        Private _Url As String
        Private _DatasetLinks As EntitySet(Of DatasetLink)
#End Region

        Public Sub New()
            Me._DatasetLinks = New EntitySet(Of DatasetLink)(AddressOf Me.attach_DatasetLinks, AddressOf Me.detach_DatasetLinks)
        End Sub

#Region "Feature Properties"
        ''' <summary>
        ''' The database generates this key, and AutoSync.OnInsert writes it back on insert.
        ''' DatasetLink copies it into its own LinkID when its Link is assigned.
        ''' </summary>
        <Column(Storage:="_LinkID", Name:="LINK_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property LinkID() As Integer
            Get
                Return Me._LinkID
            End Get
            Set(ByVal value As Integer)
                If (Me._LinkID <> value) Then
                    Me.SendPropertyChanging()
                    Me._LinkID = value
                    Me.SendPropertyChanged("LinkID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Unlike Url, this column has no NOT NULL and no CanBeNull:=False, so Nothing is a valid
        ''' stored value.
        ''' </summary>
        <Column(Storage:="_Name", Name:="NAME", DbType:="NVarChar(250)")> _
        Public Property Name() As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                If (String.Equals(_Name, value) = False) Then
                    Me.SendPropertyChanging()
                    _Name = value
                    Me.SendPropertyChanged("Name")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The URL is required at the database level and limited to 512 characters. The setter
        ''' performs no format or length check.
        ''' </summary>
        <Column(Storage:="_Url", Name:="URL", DbType:="NVarChar(512) NOT NULL", CanBeNull:=False)> _
        Public Property Url() As String
            Get
                Return _Url
            End Get
            Set(ByVal value As String)
                ' The comparison is ordinal and case-sensitive, so a URL that differs only in
                ' letter case is treated as a change.
                If (String.Equals(_Url, value) = False) Then
                    Me.SendPropertyChanging()
                    _Url = value
                    Me.SendPropertyChanged("Url")
                End If
            End Set
        End Property
#End Region

#Region "Associations"
        <Association(Name:="Link_DatasetLink", Storage:="_DatasetLinks", ThisKey:="LinkID", OtherKey:="LinkID")> _
        Public Property DatasetLinks() As EntitySet(Of DatasetLink)
            Get
                Return Me._DatasetLinks
            End Get
            Set(ByVal value As EntitySet(Of DatasetLink))
                ' Assign fills the existing set from the given one, keeping the constructor's
                ' handlers wired.
                Me._DatasetLinks.Assign(value)
            End Set
        End Property
#End Region

#Region "INotifyPropertyChanging"
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Protected Overridable Sub SendPropertyChanging()
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub
#End Region

#Region "INotifyPropertyChanged"
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
#End Region


#Region "EntitySet Handlers"
        ''' <summary>
        ''' On add, this handler sets entity.Link to this link. DatasetLink's setter then stores
        ''' this link and calls Add on this set again. Because the entity is already present and its
        ''' Link already equals this link, that pass changes nothing and the recursion stops.
        ''' </summary>
        Private Sub attach_DatasetLinks(ByVal entity As DatasetLink)
            Me.SendPropertyChanging()
            entity.Link = Me
        End Sub

        ''' <summary>
        ''' On removal, this handler sets entity.Link to Nothing. DatasetLink's setter clears its
        ''' ref, and its own Remove call back into this set finds nothing more to do.
        ''' </summary>
        Private Sub detach_DatasetLinks(ByVal entity As DatasetLink)
            Me.SendPropertyChanging()
            entity.Link = Nothing
        End Sub
#End Region

    End Class

End Namespace
