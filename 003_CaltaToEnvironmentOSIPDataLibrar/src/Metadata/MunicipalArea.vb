' Maps the MUNICIPAL_AREA_CODES lookup table, keyed by a code of up to four characters, together
' with its DatasetMunicipalArea link rows. The EntitySet of link rows is built with attach and
' detach handlers that set each row's MunicipalArea back-reference. DatasetMunicipalArea's setter
' in turn writes the row's code and adds the row to this set, so changing either side of the link
' updates the other. DisplayName offers a presentation form of the stored name.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports PropertyChangedEventArgs = System.ComponentModel.PropertyChangedEventArgs


Namespace Metadata
<Table(Name:="dbo.MUNICIPAL_AREA_CODES")> _
Public Class MunicipalArea
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs([String].Empty)

    Private _MunicipalAreaCode As String

    Private _Name As String

    Private _Status As String

    Private _LegalName As String

    Private _DatasetMunicipalAreas As EntitySet(Of DatasetMunicipalArea)

  
    Public Sub New()
        ' The handlers run whenever a row enters or leaves the set, keeping that row's
        ' MunicipalArea and MunicipalAreaCode in line with this area.
        _DatasetMunicipalAreas = New EntitySet(Of DatasetMunicipalArea)(AddressOf attach_DatasetMunicipalAreas, AddressOf detach_DatasetMunicipalAreas)
    End Sub

    ''' <summary>
    ''' Primary key; DatasetMunicipalArea rows match on it through their own MunicipalAreaCode
    ''' column.
    ''' </summary>
    <Column(Name:="MUNICIPAL_AREA_CODE", Storage:="_MunicipalAreaCode", DbType:="NVarChar(4) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property MunicipalAreaCode() As String
        Get
            Return Me._MunicipalAreaCode
        End Get
        Set(ByVal value As String)
            If Not [String].Equals(Me._MunicipalAreaCode, value) Then
                Me.SendPropertyChanging()
                Me._MunicipalAreaCode = value
                Me.SendPropertyChanged("MunicipalAreaCode")
            End If
        End Set
    End Property


    <Column(Name:="NAME", Storage:="_Name", DbType:="NVarChar(75) NOT NULL", CanBeNull:=False)> _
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

    <Column(Name:="STATUS", Storage:="_Status", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property Status() As String
        Get
            Return Me._Status
        End Get
        Set(ByVal value As String)
            If Not [String].Equals(Me._Status, value) Then
                Me.SendPropertyChanging()
                Me._Status = value
                Me.SendPropertyChanged("Status")
            End If
        End Set
    End Property

    <Column(Name:="LEGAL_NAME", Storage:="_LegalName", DbType:="NVarChar(250) NOT NULL", CanBeNull:=False)> _
    Public Property LegalName() As String
        Get
            Return Me._LegalName
        End Get
        Set(ByVal value As String)
            If Not [String].Equals(Me._LegalName, value) Then
                Me.SendPropertyChanging()
                Me._LegalName = value
                Me.SendPropertyChanged("LegalName")
            End If
        End Set
    End Property

    <Association(Name:="MunicipalArea_DatasetMunicipalArea", Storage:="_DatasetMunicipalAreas", ThisKey:="MunicipalAreaCode", OtherKey:="MunicipalAreaCode")> _
    Public Property DatasetMunicipalAreas() As EntitySet(Of DatasetMunicipalArea)
        Get
            Return Me._DatasetMunicipalAreas
        End Get
        Set(ByVal value As EntitySet(Of DatasetMunicipalArea))
            ' Assign loads the given rows into the existing set rather than replacing the
            ' instance, so the attach and detach handlers stay wired.
            Me._DatasetMunicipalAreas.Assign(value)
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
    Private Sub attach_DatasetMunicipalAreas(ByVal entity As DatasetMunicipalArea)
        ' Raising PropertyChanging marks this area as about to change before the row's
        ' back-reference is set, and setting that reference also copies this area's code onto the
        ' row.
        Me.SendPropertyChanging()
        entity.MunicipalArea = Me
    End Sub

    Private Sub detach_DatasetMunicipalAreas(ByVal entity As DatasetMunicipalArea)
        Me.SendPropertyChanging()
        ' Setting Nothing clears the row's reference and leaves its MunicipalAreaCode Nothing.
        entity.MunicipalArea = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Names held wholly in capitals are turned to proper case, so "CAPE BRETON" becomes "Cape
    ''' Breton", while a mixed-case "Cape Breton" is returned as stored. _Name must not be Nothing,
    ''' since ToUpper is called on it.
    ''' </summary>
    Public ReadOnly Property DisplayName As String
        Get
            Dim strDisplayName As String = _Name
            If strDisplayName.ToUpper = strDisplayName Then
                strDisplayName = StrConv(strDisplayName, VbStrConv.ProperCase)
            End If
            Return strDisplayName
        End Get
    End Property

End Class
End Namespace
