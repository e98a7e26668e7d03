' Maps one row of the DATASETS_MUNICIPAL_AREA_CODES_X_REFS link table through LINQ to SQL, tying a
' dataset to a municipal area code. Each link is stored twice: once as a scalar foreign key and
' once as an EntityRef navigation property. The navigation setters keep the two in step and add
' this row to, or remove it from, the parent's DatasetMunicipalAreas collection. Each setter that
' changes a value raises PropertyChanging before the write and PropertyChanged after it, which is
' how a tracking DataContext learns the row needs updating.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports PropertyChangedEventArgs = System.ComponentModel.PropertyChangedEventArgs
Namespace Metadata
<Table(Name:="dbo.DATASETS_MUNICIPAL_AREA_CODES_X_REFS")> _
Public Class DatasetMunicipalArea
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Shared by every instance and every property, so changing notices always carry an empty
    ''' property name and listeners learn only that some column is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs([String].Empty)

    Private _DatasetMunicipalAreaCodeID As Integer

    Private _MunicipalAreaCode As String

    Private _DatasetID As Integer

    Private _MunicipalArea As EntityRef(Of MunicipalArea)

    Private _DATASET As EntityRef(Of Dataset)

    ''' <summary>
    ''' Both references start unloaded and unassigned, so the foreign key setters accept new keys
    ''' until a parent is loaded or assigned.
    ''' </summary>
    Public Sub New()
        _MunicipalArea = New EntityRef(Of MunicipalArea)
        _DATASET = New EntityRef(Of Dataset)
    End Sub

    ''' <summary>
    ''' The database fills this in: AutoSync.OnInsert reads the identity back after insert, so a new
    ''' row holds 0 until it is submitted.
    ''' </summary>
    <Column(Name:="DATASET_MUNICIPAL_AREA_CODE_ID", Storage:="_DatasetMunicipalAreaCodeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
    Public Property DatasetMunicipalAreaCodeID() As Integer
        Get
            Return Me._DatasetMunicipalAreaCodeID
        End Get
        Set(ByVal value As Integer)
            If Me._DatasetMunicipalAreaCodeID <> value Then
                Me.SendPropertyChanging()
                Me._DatasetMunicipalAreaCodeID = value
                Me.SendPropertyChanged("DatasetMunicipalAreaCodeID")
            End If
        End Set
    End Property

    <Column(Name:="MUNICIPAL_AREA_CODE", Storage:="_MunicipalAreaCode", DbType:="NVarChar(4) NOT NULL", CanBeNull:=False)> _
    Public Property MunicipalAreaCode() As String
        Get
            Return Me._MunicipalAreaCode
        End Get
        Set(ByVal value As String)
            If Not [String].Equals(Me._MunicipalAreaCode, value) Then
                ' Once a MunicipalArea is loaded or assigned, the raw code is locked; change the
                ' link through MunicipalArea instead, which writes this field directly.
                If Me._MunicipalArea.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._MunicipalAreaCode = value
                Me.SendPropertyChanged("MunicipalAreaCode")
            End If
        End Set
    End Property

    <Column(Name:="DATASET_ID", Storage:="_DatasetID", DbType:="Int NOT NULL")> _
    Public Property DatasetID() As Integer
        Get
            Return Me._DatasetID
        End Get
        Set(ByVal value As Integer)
            If Me._DatasetID <> value Then
                ' Same lock as MunicipalAreaCode: once DATASET is loaded or assigned, this key can
                ' only change through the DATASET property.
                If Me._DATASET.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._DatasetID = value
                Me.SendPropertyChanged("DatasetID")
            End If
        End Set
    End Property

    <Association(Name:="MunicipalArea_DatasetMunicipalArea", Storage:="_MunicipalArea", ThisKey:="MunicipalAreaCode", OtherKey:="MunicipalAreaCode", IsForeignKey:=True)> _
    Public Property MunicipalArea() As MunicipalArea
        Get
            Return Me._MunicipalArea.Entity
        End Get
        Set(ByVal value As MunicipalArea)
            Dim previousValue As MunicipalArea = Me._MunicipalArea.Entity
            ' Runs when the parent differs or the reference was never loaded or assigned, so a
            ' first assignment goes through even when both sides are Nothing.
            If (Object.Equals(previousValue, value) = False) OrElse (Me._MunicipalArea.HasLoadedOrAssignedValue = False) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    ' Entity must be cleared before Remove. MunicipalArea's detach handler sets
                    ' this property back to Nothing, and that nested call then sees Nothing on
                    ' both sides of an assigned reference, so it stops at the If instead of
                    ' recursing.
                    Me._MunicipalArea.Entity = Nothing
                    previousValue.DatasetMunicipalAreas.Remove(Me)
                End If
                Me._MunicipalArea.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Add fires MunicipalArea's attach handler, which assigns Me back here; Entity
                    ' already equals value, so that nested call does nothing. The key copy then
                    ' makes a parent coded "A1" give this row the code "A1", with no separate
                    ' MunicipalAreaCode notice.
                    value.DatasetMunicipalAreas.Add(Me)
                    Me._MunicipalAreaCode = value.MunicipalAreaCode
                Else
                    Me._MunicipalAreaCode = Nothing
                End If
                Me.SendPropertyChanged("MunicipalArea")
            End If
        End Set
    End Property

    <Association(Name:="DATASET_DatasetMunicipalArea", Storage:="_DATASET", ThisKey:="DatasetID", OtherKey:="DATASET_ID", IsForeignKey:=True)> _
    Public Property DATASET() As Dataset
        Get
            Return Me._DATASET.Entity
        End Get
        Set(ByVal value As Dataset)
            Dim previousValue As Dataset = Me._DATASET.Entity
            If (Object.Equals(previousValue, value) = False) OrElse (Me._DATASET.HasLoadedOrAssignedValue = False) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._DATASET.Entity = Nothing
                    previousValue.DatasetMunicipalAreas.Remove(Me)
                End If
                Me._DATASET.Entity = value
                If (Not (value) Is Nothing) Then
                    value.DatasetMunicipalAreas.Add(Me)
                    Me._DatasetID = value.DATASET_ID
                Else
                    ' Assigning Nothing to an Integer stores 0, so detaching the dataset leaves
                    ' DatasetID at 0.
                    Me._DatasetID = Nothing
                End If
                Me.SendPropertyChanged("DATASET")
            End If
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

End Class
End Namespace
