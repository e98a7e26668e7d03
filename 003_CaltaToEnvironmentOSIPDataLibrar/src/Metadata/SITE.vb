Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace Metadata

''' <summary>
''' Site table. It owns four link collections, each kept in step with the link's SITE reference.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SITES")> _
Public Class SITE
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance serves every SITE object and every SendPropertyChanging call, so the
    ''' changing notice never names a property; listeners learn which column changed only from the
    ''' PropertyChanged that follows.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs =
        New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Each Storage field below is named in its column mapping, so LINQ to SQL can read and write
    ''' it directly, for example when filling an entity from a query, without running the property
    ''' setter or raising notices.
    ''' </summary>
    Private _SITE_ID As Integer

    Private _NAME As String

    Private _DESCRIPTION As String

    ''' <summary>
    ''' Date is a value type and can never be Nothing, which matches the NOT NULL column;
    ''' UPDATE_TIMESTAMP below uses Nullable(Of Date) so that its column can hold NULL.
    ''' </summary>
    Private _CREATE_TIMESTAMP As Date

    Private _CREATE_USERID As String

    Private _UPDATE_TIMESTAMP As System.Nullable(Of Date)

    Private _UPDATE_USERID As String

    Private _IS_RELATED_LINKS_VISIBLE As Boolean

    Private _IS_FURTHER_REOURCES_LINKS_VISIBLE As Boolean

    ''' <summary>
    ''' These four sets are created once in the constructor and never replaced, because the
    ''' collection setters call Assign on them; the attach and detach callbacks bound here therefore
    ''' last for the object's whole life.
    ''' </summary>
    Private _CATEGORY_CODE_SITES_X_REFs As EntitySet(Of CATEGORY_CODE_SITES_X_REF)

    Private _REPORTING_SOURCE_SITES_X_REFs As EntitySet(Of REPORTING_SOURCE_SITES_X_REF)

    Private _DATASETS_SITES_X_REFs As EntitySet(Of DATASETS_SITES_X_REF)

    Private _REGION_CODE_SITES_X_REFs As EntitySet(Of REGION_CODE_SITES_X_REF)

    ''' <summary>
    ''' Each set is given attach and detach callbacks. Adding a link to a collection points that
    ''' link's SITE here, and removing one clears it, so the link's SITE_ID follows.
    ''' </summary>
    Public Sub New()
        ' The base constructor runs first, then the four sets are built, so the collections exist
        ' before any caller can reach the collection properties.
        MyBase.New()
        ' Each set takes two delegates: the first runs when an entity is added, the second when
        ' one is removed.
        Me._CATEGORY_CODE_SITES_X_REFs =
            New EntitySet(Of CATEGORY_CODE_SITES_X_REF)(
              AddressOf Me.attach_CATEGORY_CODE_SITES_X_REFs,
                AddressOf Me.detach_CATEGORY_CODE_SITES_X_REFs)
        Me._REPORTING_SOURCE_SITES_X_REFs =
            New EntitySet(Of REPORTING_SOURCE_SITES_X_REF)(
              AddressOf Me.attach_REPORTING_SOURCE_SITES_X_REFs,
                AddressOf Me.detach_REPORTING_SOURCE_SITES_X_REFs)
        Me._DATASETS_SITES_X_REFs =
            New EntitySet(Of DATASETS_SITES_X_REF)(
              AddressOf Me.attach_DATASETS_SITES_X_REFs,
                AddressOf Me.detach_DATASETS_SITES_X_REFs)
        Me._REGION_CODE_SITES_X_REFs =
            New EntitySet(Of REGION_CODE_SITES_X_REF)(
              AddressOf Me.attach_REGION_CODE_SITES_X_REFs,
                AddressOf Me.detach_REGION_CODE_SITES_X_REFs)
    End Sub

    ''' <summary>
    ''' The database assigns the identity key on insert, and it is copied back by AutoSync. Links
    ''' added before insert copy the field as it stands at that moment.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(
        Storage:="_SITE_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY",
        IsPrimaryKey:=True, IsDbGenerated:=True)>
    Public Property SITE_ID() As Integer
        Get
            Return Me._SITE_ID
        End Get
        Set(value As Integer)
            ' The setter fires notices only when the value actually differs, so assigning the same
            ' key again raises no events and is not seen as a change.
            If ((Me._SITE_ID = value) _
                        = False) Then
                ' Changing is raised before the field is overwritten so that a listener can still
                ' read the old value; Changed follows with the property name once the new value is
                ' stored.
                Me.SendPropertyChanging()
                Me._SITE_ID = value
                Me.SendPropertyChanged("SITE_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No Name is given in the mapping, so each column name is taken from the property name.
    ''' Renaming a property changes the column it maps to.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NAME", DbType:="NVarChar(25)")>
    Public Property NAME() As String
        Get
            Return Me._NAME
        End Get
        Set(value As String)
            ' The shared String.Equals accepts Nothing on either side: Nothing and Nothing are
            ' equal, so no event fires, but Nothing and an empty string differ, so setting NAME
            ' from Nothing to "" raises both notices.
            If (String.Equals(Me._NAME, value) = False) Then
                Me.SendPropertyChanging()
                Me._NAME = value
                Me.SendPropertyChanged("NAME")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The 100-character limit exists only in the mapping's DbType; this setter does no length
    ''' check.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DESCRIPTION", DbType:="NVarChar(100)")>
    Public Property DESCRIPTION() As String
        Get
            Return Me._DESCRIPTION
        End Get
        Set(value As String)
            If (String.Equals(Me._DESCRIPTION, value) = False) Then
                Me.SendPropertyChanging()
                Me._DESCRIPTION = value
                Me.SendPropertyChanged("DESCRIPTION")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATE_TIMESTAMP", DbType:="DateTime NOT NULL")>
    Public Property CREATE_TIMESTAMP() As Date
        Get
            Return Me._CREATE_TIMESTAMP
        End Get
        Set(value As Date)
            ' Date values compare by their full value, so even a one-tick difference counts as a
            ' change and fires both notices.
            If ((Me._CREATE_TIMESTAMP = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._CREATE_TIMESTAMP = value
                Me.SendPropertyChanged("CREATE_TIMESTAMP")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull False marks the column as not nullable in the mapping, but the setter itself still
    ''' accepts Nothing without complaint.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(
        Storage:="_CREATE_USERID", DbType:="NVarChar(128) NOT NULL", CanBeNull:=False)>
    Public Property CREATE_USERID() As String
        Get
            Return Me._CREATE_USERID
        End Get
        Set(value As String)
            If (String.Equals(Me._CREATE_USERID, value) = False) Then
                Me.SendPropertyChanging()
                Me._CREATE_USERID = value
                Me.SendPropertyChanged("CREATE_USERID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_TIMESTAMP", DbType:="DateTime")>
    Public Property UPDATE_TIMESTAMP() As System.Nullable(Of Date)
        Get
            Return Me._UPDATE_TIMESTAMP
        End Get
        Set(value As System.Nullable(Of Date))
            ' Nullable.Equals treats two empty values as equal and an empty value and a date as
            ' unequal; for example, clearing a stored timestamp to Nothing fires both notices,
            ' while clearing one that is already Nothing fires none.
            If (Me._UPDATE_TIMESTAMP.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._UPDATE_TIMESTAMP = value
                Me.SendPropertyChanged("UPDATE_TIMESTAMP")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPDATE_USERID", DbType:="NVarChar(128)")>
    Public Property UPDATE_USERID() As String
        Get
            Return Me._UPDATE_USERID
        End Get
        Set(value As String)
            If (String.Equals(Me._UPDATE_USERID, value) = False) Then
                Me.SendPropertyChanging()
                Me._UPDATE_USERID = value
                Me.SendPropertyChanged("UPDATE_USERID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Boolean fields start as False, so a new site writes False to this NOT NULL bit column unless
    ''' it is set.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IS_RELATED_LINKS_VISIBLE", DbType:="Bit NOT NULL")>
    Public Property IS_RELATED_LINKS_VISIBLE() As Boolean
        Get
            Return Me._IS_RELATED_LINKS_VISIBLE
        End Get
        Set(value As Boolean)
            If ((Me._IS_RELATED_LINKS_VISIBLE = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._IS_RELATED_LINKS_VISIBLE = value
                Me.SendPropertyChanged("IS_RELATED_LINKS_VISIBLE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column name follows this property name exactly as spelled.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(
        Storage:="_IS_FURTHER_REOURCES_LINKS_VISIBLE", DbType:="Bit NOT NULL")>
    Public Property IS_FURTHER_REOURCES_LINKS_VISIBLE() As Boolean
        Get
            Return Me._IS_FURTHER_REOURCES_LINKS_VISIBLE
        End Get
        Set(value As Boolean)
            If ((Me._IS_FURTHER_REOURCES_LINKS_VISIBLE = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._IS_FURTHER_REOURCES_LINKS_VISIBLE = value
                Me.SendPropertyChanged("IS_FURTHER_REOURCES_LINKS_VISIBLE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The association pairs this SITE_ID (ThisKey) with each link's SITE_ID (OtherKey); on a
    ''' loaded site the set holds the link rows whose SITE_ID equals this one.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(
        Name:="SITE_CATEGORY_CODE_SITES_X_REF", Storage:="_CATEGORY_CODE_SITES_X_REFs", ThisKey:="SITE_ID",
        OtherKey:="SITE_ID")>
    Public Property CATEGORY_CODE_SITES_X_REFs() As _
        EntitySet(Of CATEGORY_CODE_SITES_X_REF)
        Get
            Return Me._CATEGORY_CODE_SITES_X_REFs
        End Get
        Set(value As EntitySet(Of CATEGORY_CODE_SITES_X_REF))
            ' Assign replaces the contents of the existing set rather than the set object itself.
            ' The callbacks therefore stay wired, and each added or removed link passes through
            ' attach or detach.
            Me._CATEGORY_CODE_SITES_X_REFs.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(
        Name:="SITE_REPORTING_SOURCE_SITES_X_REF", Storage:="_REPORTING_SOURCE_SITES_X_REFs", ThisKey:="SITE_ID",
        OtherKey:="SITE_ID")>
    Public Property REPORTING_SOURCE_SITES_X_REFs() As _
        EntitySet(Of REPORTING_SOURCE_SITES_X_REF)
        Get
            Return Me._REPORTING_SOURCE_SITES_X_REFs
        End Get
        Set(value As EntitySet(Of REPORTING_SOURCE_SITES_X_REF))
            ' Same Assign pattern as the category setter: the existing set keeps its callbacks and
            ' only its contents change.
            Me._REPORTING_SOURCE_SITES_X_REFs.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(
        Name:="SITE_DATASETS_SITES_X_REF", Storage:="_DATASETS_SITES_X_REFs", ThisKey:="SITE_ID", OtherKey:="SITE_ID")>
    Public Property DATASETS_SITES_X_REFs() As _
        EntitySet(Of DATASETS_SITES_X_REF)
        Get
            Return Me._DATASETS_SITES_X_REFs
        End Get
        Set(value As EntitySet(Of DATASETS_SITES_X_REF))
            Me._DATASETS_SITES_X_REFs.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(
        Name:="SITE_REGION_CODE_SITES_X_REF", Storage:="_REGION_CODE_SITES_X_REFs", ThisKey:="SITE_ID",
        OtherKey:="SITE_ID")>
    Public Property REGION_CODE_SITES_X_REFs() As _
        EntitySet(Of REGION_CODE_SITES_X_REF)
        Get
            Return Me._REGION_CODE_SITES_X_REFs
        End Get
        Set(value As EntitySet(Of REGION_CODE_SITES_X_REF))
            Me._REGION_CODE_SITES_X_REFs.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' Both events are declared with Implements, so the class satisfies the two notification
    ''' interfaces through them rather than through separate methods.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler _
        Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
        Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' VB exposes the hidden delegate field PropertyChangingEvent; the check for Nothing skips
        ' raising when no one is subscribed.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Overridable, so a subclass can intercept or extend every property notice, including those
    ''' raised by the link callbacks.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' Testing for listeners first means a new PropertyChangedEventArgs is allocated only when
        ' someone is subscribed to receive it.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Raises the site's own changing notice, then points the link back here, which also copies
    ''' SITE_ID into the link.
    ''' </summary>
    Private Sub attach_CATEGORY_CODE_SITES_X_REFs(ByVal entity As CATEGORY_CODE_SITES_X_REF)
        ' Adding a link counts as a change to the site, so the unnamed changing notice is raised
        ' before the link's SITE reference is touched.
        Me.SendPropertyChanging
        entity.SITE = Me
    End Sub

    ''' <summary>
    ''' Clears the link's back reference; the link itself is not deleted.
    ''' </summary>
    Private Sub detach_CATEGORY_CODE_SITES_X_REFs(ByVal entity As CATEGORY_CODE_SITES_X_REF)
        ' The site's notice comes first, and only then is the back reference cleared, matching the
        ' order used by attach.
        Me.SendPropertyChanging
        entity.SITE = Nothing
    End Sub

    ''' <summary>
    ''' Same attach pattern as for category links: the site's notice first, then the link points
    ''' back to this site.
    ''' </summary>
    Private Sub attach_REPORTING_SOURCE_SITES_X_REFs(ByVal entity As REPORTING_SOURCE_SITES_X_REF)
        Me.SendPropertyChanging
        entity.SITE = Me
    End Sub

    ''' <summary>
    ''' Same detach pattern: the site's notice first, then the back reference is cleared, and the
    ''' link row itself stays in place.
    ''' </summary>
    Private Sub detach_REPORTING_SOURCE_SITES_X_REFs(ByVal entity As REPORTING_SOURCE_SITES_X_REF)
        Me.SendPropertyChanging
        entity.SITE = Nothing
    End Sub

    ''' <summary>
    ''' Same attach pattern, applied to dataset links.
    ''' </summary>
    Private Sub attach_DATASETS_SITES_X_REFs(ByVal entity As DATASETS_SITES_X_REF)
        Me.SendPropertyChanging
        entity.SITE = Me
    End Sub

    ''' <summary>
    ''' Same detach pattern, applied to dataset links.
    ''' </summary>
    Private Sub detach_DATASETS_SITES_X_REFs(ByVal entity As DATASETS_SITES_X_REF)
        Me.SendPropertyChanging
        entity.SITE = Nothing
    End Sub

    ''' <summary>
    ''' Same attach pattern, applied to region links.
    ''' </summary>
    Private Sub attach_REGION_CODE_SITES_X_REFs(ByVal entity As REGION_CODE_SITES_X_REF)
        Me.SendPropertyChanging
        entity.SITE = Me
    End Sub

    ''' <summary>
    ''' For region links, clearing SITE leaves the link's SITE_ID at 0.
    ''' </summary>
    Private Sub detach_REGION_CODE_SITES_X_REFs(ByVal entity As REGION_CODE_SITES_X_REF)
        ' The notice is raised before the back reference on the region link is cleared, so a
        ' listener sees the site's state before the removal.
        Me.SendPropertyChanging
        entity.SITE = Nothing
    End Sub

End Class

End Namespace
