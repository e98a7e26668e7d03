' Maps rows of dbo.FILE_TYPE_CODES for LINQ to SQL, each keyed by a short text code and carrying a
' display name. It also exposes the Dataset rows whose FILE_TYPE_CODE matches that code. Setters
' raise changing and changed notifications only on a real change. The DATASETs set is built with
' attach and detach handlers, so adding or removing a Dataset through it also sets or clears that
' Dataset's FileType.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace Metadata

    <Table(Name:="dbo.FILE_TYPE_CODES")> _
    Public Class FileType
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Feature Fields"
        Private _FileTypeCode As String
        Private _Name As String
        Private _DATASETs As EntitySet(Of Dataset)
#End Region

        Public Sub New()
            Me._DATASETs = New EntitySet(Of Dataset)(AddressOf Me.attach_DATASETs, AddressOf Me.detach_DATASETs)
        End Sub

#Region "Feature Properties"
        ''' <summary>
        ''' The key is supplied by the caller, not generated by the database, and the column holds
        ''' at most 10 characters. Nothing here checks the length.
        ''' </summary>
        <Column(Storage:="_FileTypeCode", Name:="FILE_TYPE_CODE", DbType:="NVarChar(10) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
        Public Property FileTypeCode() As String
            Get
                Return _FileTypeCode
            End Get
            Set(ByVal value As String)
                ' String.Equals compares ordinally and accepts Nothing, so changing "ab" to "AB"
                ' counts as a change and raises both events.
                If (String.Equals(_FileTypeCode, value) = False) Then
                    Me.SendPropertyChanging()
                    _FileTypeCode = value
                    Me.SendPropertyChanged("FileTypeCode")
                End If
            End Set
        End Property

        <Column(Storage:="_Name", Name:="NAME", DbType:="NVarChar(25) NOT NULL", CanBeNull:=False)> _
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
#End Region

#Region "Assocations"
        <Association(Name:="FileType_DATASET", Storage:="_DATASETs", ThisKey:="FileTypeCode", OtherKey:="FILE_TYPE_CODE")> _
        Public Property DATASETs() As EntitySet(Of Dataset)
            Get
                Return Me._DATASETs
            End Get
            Set(ByVal value As EntitySet(Of Dataset))
                ' Assign replaces the contents of the existing set rather than swapping the
                ' reference, so the handlers wired in the constructor stay in force.
                Me._DATASETs.Assign(value)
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
        ''' The EntitySet calls this when a Dataset is added. It raises the pending-change event and
        ''' points the Dataset back at this file type.
        ''' </summary>
        Private Sub attach_DATASETs(ByVal entity As Dataset)
            Me.SendPropertyChanging()
            entity.FileType = Me
        End Sub

        ''' <summary>
        ''' The EntitySet calls this when a Dataset is removed. It clears that Dataset's FileType so
        ''' neither side keeps a stale reference.
        ''' </summary>
        Private Sub detach_DATASETs(ByVal entity As Dataset)
            Me.SendPropertyChanging()
            entity.FileType = Nothing
        End Sub
#End Region

    End Class

End Namespace
