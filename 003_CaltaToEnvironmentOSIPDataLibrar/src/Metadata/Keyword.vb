' Maps rows of dbo.KEYWORDS for LINQ to SQL: a database-generated integer key, a required name,
' and the DatasetKeyword rows that reference the keyword. The scalar setters raise changing and
' changed notifications only when the stored value actually differs. The DatasetKeywords set is
' created with attach and detach handlers. Adding a DatasetKeyword through it sets that row's
' Keyword to this instance, and removing one sets it to Nothing, so both ends of the association
' agree.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace Metadata

    <Table(Name:="dbo.KEYWORDS")> _
    Public Class Keyword
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Feature Fields"
        Private _KeywordID As Integer
        Private _Name As String
        Private _DatasetKeywords As EntitySet(Of DatasetKeyword)
#End Region

        Public Sub New()
            Me._DatasetKeywords = New EntitySet(Of DatasetKeyword)(AddressOf Me.attach_DatasetKeywords, AddressOf Me.detach_DatasetKeywords)
        End Sub

#Region "Feature Properties"
        ''' <summary>
        ''' The identity column fills this key, and AutoSync.OnInsert copies it back after an
        ''' insert. Before the insert it is still 0, the Integer default.
        ''' </summary>
        <Column(Storage:="_KeywordID", Name:="KEYWORD_ID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property KeywordID() As Integer
            Get
                Return Me._KeywordID
            End Get
            Set(ByVal value As Integer)
                ' An integer compare means that setting the same number again raises no events.
                If (Me._KeywordID <> value) Then
                    Me.SendPropertyChanging()
                    Me._KeywordID = value
                    Me.SendPropertyChanged("KeywordID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The column is NOT NULL and limited to 128 characters. The setter accepts Nothing and any
        ''' length, so violations surface only when the row is written.
        ''' </summary>
        <Column(Storage:="_Name", Name:="NAME", DbType:="NVarChar(128) NOT NULL", CanBeNull:=False)> _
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

#Region "Associations"
        <Association(Name:="Keyword_DatasetKeyword", Storage:="_DatasetKeywords", ThisKey:="KeywordID", OtherKey:="KeywordID")> _
        Public Property DatasetKeywords() As EntitySet(Of DatasetKeyword)
            Get
                Return Me._DatasetKeywords
            End Get
            Set(ByVal value As EntitySet(Of DatasetKeyword))
                ' Assign loads the given entities into the existing set instead of replacing the
                ' object, so the attach and detach handlers remain attached.
                Me._DatasetKeywords.Assign(value)
            End Set
        End Property
#End Region

#Region "INotifyPropertyChanging"
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        ''' <summary>
        ''' One shared instance with an empty property name serves every PropertyChanging event,
        ''' which avoids an allocation per change but does not name the property.
        ''' </summary>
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
        ''' The EntitySet runs this on add. It raises the changing event first, then sets the
        ''' DatasetKeyword's Keyword back-reference to this keyword.
        ''' </summary>
        Private Sub attach_DatasetKeywords(ByVal entity As DatasetKeyword)
            Me.SendPropertyChanging()
            entity.Keyword = Me
        End Sub

        ''' <summary>
        ''' The EntitySet runs this on removal. It clears the DatasetKeyword's Keyword
        ''' back-reference.
        ''' </summary>
        Private Sub detach_DatasetKeywords(ByVal entity As DatasetKeyword)
            Me.SendPropertyChanging()
            entity.Keyword = Nothing
        End Sub
#End Region

    End Class

End Namespace
