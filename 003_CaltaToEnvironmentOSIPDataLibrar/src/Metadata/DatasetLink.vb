' Maps one row of dbo.DATASETS_LINKS_X_REFS for LINQ to SQL, joining a Link to a Dataset through
' the LinkID and DatasetID foreign-key columns. The scalar properties raise changing and changed
' notifications only when a value really differs. The Link and DATASET association setters keep
' both ends in step. Each one removes this row from the old parent's DatasetLinks set, adds it to
' the new parent's set, and copies the new parent's key into the matching foreign-key field.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Namespace Metadata

    <Table(Name:="dbo.DATASETS_LINKS_X_REFS")> _
    Public Class DatasetLink
        Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Feature Fields"
        Private _DatasetLinkID As Integer
        Private _LinkID As Integer
        Private _DatasetID As Integer
        ''' <summary>
        ''' An EntityRef reports HasLoadedOrAssignedValue as False until it is loaded or assigned,
        ''' and the association setters rely on that flag.
        ''' </summary>
        Private _Link As EntityRef(Of Link)
        Private _DATASET As EntityRef(Of Dataset)
#End Region

        Public Sub New()
            ' Both refs start as default, unassigned values, so the first assignment through
            ' either setter always runs, even when the value is Nothing.
            Me._Link = CType(Nothing, EntityRef(Of Link))
            Me._DATASET = CType(Nothing, EntityRef(Of Dataset))
        End Sub

#Region "Feature Properties"
        ''' <summary>
        ''' The key comes from the table's identity column, and AutoSync.OnInsert copies the
        ''' generated value back into this field after an insert.
        ''' </summary>
        <Column(Storage:="_DatasetLinkID", AutoSync:=AutoSync.OnInsert, Name:="DATASET_LINK_ID", DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property DatasetLinkID() As Integer
            Get
                Return Me._DatasetLinkID
            End Get
            Set(ByVal value As Integer)
                ' Assigning the value the property already holds raises no events.
                If (Me._DatasetLinkID <> value) Then
                    Me.SendPropertyChanging()
                    Me._DatasetLinkID = value
                    Me.SendPropertyChanged("DatasetLinkID")
                End If
            End Set
        End Property

        <Column(Storage:="_LinkID", Name:="LINK_ID", DbType:="Int NOT NULL")> _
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

        <Column(Storage:="_DatasetID", Name:="DATASET_ID", DbType:="Int NOT NULL")> _
        Public Property DatasetID() As Integer
            Get
                Return Me._DatasetID
            End Get
            Set(ByVal value As Integer)
                If (Me._DatasetID <> value) Then
                    Me.SendPropertyChanging()
                    Me._DatasetID = value
                    Me.SendPropertyChanged("DatasetID")
                End If
            End Set
        End Property
#End Region

#Region "Associations"
        <Association(Name:="Link_DatasetLink", Storage:="_Link", ThisKey:="LinkID", OtherKey:="LinkID", IsForeignKey:=True)> _
        Public Property Link() As Link
            Get
                Return Me._Link.Entity
            End Get
            Set(ByVal value As Link)
                Dim previousValue As Link = Me._Link.Entity

                ' The setter runs when the parent really changes, or when the ref was never loaded
                ' or assigned. The same test ends the nested calls described below.
                If ((Object.Equals(previousValue, value) = False) OrElse (Me._Link.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()

                    If (previousValue Is Nothing) = False Then
                        ' The ref is cleared before Remove because Remove fires Link's detach
                        ' handler, which sets this property to Nothing again. With the ref already
                        ' empty and assigned, the guard makes that nested call do nothing.
                        Me._Link.Entity = Nothing
                        previousValue.DatasetLinks.Remove(Me)
                    End If

                    ' The new parent is stored before Add for the same reason: Add fires the
                    ' attach handler, which assigns this property back to value and finds nothing
                    ' to change.
                    Me._Link.Entity = value

                    If value Is Nothing Then
                        ' Nothing converts to 0 for an Integer, so clearing the parent leaves
                        ' LinkID at 0. The field is written directly, so no separate LinkID
                        ' notification is raised.
                        Me._LinkID = Nothing
                    Else
                        value.DatasetLinks.Add(Me)
                        Me._LinkID = value.LinkID
                    End If

                    Me.SendPropertyChanged("Link")
                End If
            End Set
        End Property

        ''' <summary>
        ''' This follows the same pattern as Link, except that the other end's key is
        ''' Dataset.DATASET_ID.
        ''' </summary>
        <Association(Name:="DATASET_DatasetLink", Storage:="_DATASET", ThisKey:="DatasetID", OtherKey:="DATASET_ID", IsForeignKey:=True)> _
        Public Property DATASET() As Dataset
            Get
                Return Me._DATASET.Entity
            End Get
            Set(ByVal value As Dataset)
                Dim previousValue As Dataset = Me._DATASET.Entity

                If ((Object.Equals(previousValue, value) = False) OrElse (Me._DATASET.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()

                    If (previousValue Is Nothing) = False Then
                        Me._DATASET.Entity = Nothing
                        previousValue.DatasetLinks.Remove(Me)
                    End If

                    Me._DATASET.Entity = value

                    If value Is Nothing Then
                        Me._DatasetID = Nothing
                    Else
                        value.DatasetLinks.Add(Me)
                        Me._DatasetID = value.DATASET_ID
                    End If

                    Me.SendPropertyChanged("DATASET")
                End If
            End Set
        End Property
#End Region

#Region "INotifyPropertyChanging"
        Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
        ''' <summary>
        ''' One shared args object with an empty property name serves every PropertyChanging event,
        ''' so listeners learn that something will change but not which property.
        ''' </summary>
        Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

        Protected Overridable Sub SendPropertyChanging()
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End Sub
#End Region

#Region "INotifyPropertyChanged"
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
            ' A new args object carries the property name, for example "DATASET" after the
            ' association changes.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
#End Region

    End Class

End Namespace
