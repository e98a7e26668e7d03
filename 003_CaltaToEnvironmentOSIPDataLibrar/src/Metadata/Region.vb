' Maps the REGION_CODES lookup table, keyed by a region code of up to five characters, along with
' three collections of rows that refer to a region by that code. Each collection is an EntitySet
' whose attach and detach handlers set the child row's Region reference to this region or to
' Nothing. Adding a row to a set or removing it therefore also updates the row's side of the link.
' Each changing setter raises PropertyChanging before the write and PropertyChanged with the
' property name after it.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports PropertyChangedEventArgs = System.ComponentModel.PropertyChangedEventArgs

Namespace Metadata
<Table(Name:="dbo.REGION_CODES")> _
Public Class Region
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One empty-named args object serves every changing notice from every Region instance.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs([String].Empty)

    Private _RegionCode As String

    Private _Name As String

    Private _DatasetRegions As EntitySet(Of DatasetRegion)

    Private _DATASETS_REGION_CODES_X_REFs As EntitySet(Of DATASETS_REGION_CODES_X_REF)

    Private _REGION_CODE_SITES_X_REFs As EntitySet(Of REGION_CODE_SITES_X_REF)

    ''' <summary>
    ''' Each set gets its own handler pair at construction, so rows loaded or added later always
    ''' pass through the matching attach and detach handlers.
    ''' </summary>
    Public Sub New()
        _DatasetRegions = New EntitySet(Of DatasetRegion)(AddressOf attach_DatasetRegions, AddressOf detach_DatasetRegions)
        _DATASETS_REGION_CODES_X_REFs = New EntitySet(Of DATASETS_REGION_CODES_X_REF)(AddressOf attach_DATASETS_REGION_CODES_X_REFs, AddressOf detach_DATASETS_REGION_CODES_X_REFs)
        _REGION_CODE_SITES_X_REFs = New EntitySet(Of REGION_CODE_SITES_X_REF)(AddressOf attach_REGION_CODE_SITES_X_REFs, AddressOf detach_REGION_CODE_SITES_X_REFs)
    End Sub

    ''' <summary>
    ''' Primary key that all three associations match against: DatasetRegions uses the children's
    ''' RegionCode, and the other two use their REGION_CODE column.
    ''' </summary>
    <Column(Name:="REGION_CODE", Storage:="_RegionCode", DbType:="NVarChar(5) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property RegionCode() As String
        Get
            Return Me._RegionCode
        End Get
        Set(ByVal value As String)
            ' The comparison is ordinal and accepts Nothing, so only a real change raises the two
            ' notifications.
            If Not [String].Equals(Me._RegionCode, value) Then
                Me.SendPropertyChanging()
                Me._RegionCode = value
                Me.SendPropertyChanged("RegionCode")
            End If
        End Set
    End Property

    <Column(Name:="NAME", Storage:="_Name", DbType:="NVarChar(25) NOT NULL", CanBeNull:=False)> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            If Not [String].Equals(Me._Name, value) Then
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property

    <Association(Name:="Region_DatasetRegion", Storage:="_DatasetRegions", ThisKey:="RegionCode", OtherKey:="RegionCode")> _
    Public Property DatasetRegions() As EntitySet(Of DatasetRegion)
        Get
            Return Me._DatasetRegions
        End Get
        Set(ByVal value As EntitySet(Of DatasetRegion))
            ' Assign refills the existing set instead of swapping it, so rows passing in and out
            ' still go through the handlers.
            Me._DatasetRegions.Assign(value)
        End Set
    End Property

    <Association(Name:="Region_DATASETS_REGION_CODES_X_REF", Storage:="_DATASETS_REGION_CODES_X_REFs", ThisKey:="RegionCode", OtherKey:="REGION_CODE")> _
     Public Property DATASETS_REGION_CODES_X_REFs() As EntitySet(Of DATASETS_REGION_CODES_X_REF)
        Get
            Return Me._DATASETS_REGION_CODES_X_REFs
        End Get
        Set(ByVal value As EntitySet(Of DATASETS_REGION_CODES_X_REF))
            Me._DATASETS_REGION_CODES_X_REFs.Assign(value)
        End Set
    End Property

    <Association(Name:="Region_REGION_CODE_SITES_X_REF", Storage:="_REGION_CODE_SITES_X_REFs", ThisKey:="RegionCode", OtherKey:="REGION_CODE")> _
     Public Property REGION_CODE_SITES_X_REFs() As EntitySet(Of REGION_CODE_SITES_X_REF)
        Get
            Return Me._REGION_CODE_SITES_X_REFs
        End Get
        Set(ByVal value As EntitySet(Of REGION_CODE_SITES_X_REF))
            Me._REGION_CODE_SITES_X_REFs.Assign(value)
        End Set
    End Property


    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

#Region "Attachment handlers"
    Private Sub attach_DatasetRegions(ByVal entity As DatasetRegion)
        ' PropertyChanging is raised on this region before the child's Region is pointed at it;
        ' all six handlers use this same order.
        Me.SendPropertyChanging()
        entity.Region = Me
    End Sub

    Private Sub detach_DatasetRegions(ByVal entity As DatasetRegion)
        Me.SendPropertyChanging()
        entity.Region = Nothing
    End Sub

    Private Sub attach_DATASETS_REGION_CODES_X_REFs(ByVal entity As DATASETS_REGION_CODES_X_REF)
        Me.SendPropertyChanging()
        entity.Region = Me
    End Sub

    Private Sub detach_DATASETS_REGION_CODES_X_REFs(ByVal entity As DATASETS_REGION_CODES_X_REF)
        Me.SendPropertyChanging()
        entity.Region = Nothing
    End Sub

    Private Sub attach_REGION_CODE_SITES_X_REFs(ByVal entity As REGION_CODE_SITES_X_REF)
        Me.SendPropertyChanging()
        entity.Region = Me
    End Sub

    Private Sub detach_REGION_CODE_SITES_X_REFs(ByVal entity As REGION_CODE_SITES_X_REF)
        Me.SendPropertyChanging()
        entity.Region = Nothing
    End Sub
#End Region

End Class
End Namespace
