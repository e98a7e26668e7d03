' LINQ to SQL entity classes for four tables: update frequency codes, related dataset links, view
' filters and view type codes. Each class raises PropertyChanging before and PropertyChanged after
' a column field is written, and only when the new value differs, so a change tracker sees real
' edits only. The code-table classes are parents: they own an EntitySet of children whose attach
' and detach callbacks point each child back at the parent or clear that pointer. The link and
' filter classes are children: they hold an EntityRef to the parent, and its setter moves this
' object from the old parent's collection to the new one and copies the parent's key into the
' foreign-key field.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Metadata

Namespace Metadata

#Region "Lookup Classes"

    ''' <summary>
    ''' Maps one update frequency code row, keyed by a short code with a display name, and serves as
    ''' the parent end of its Dataset rows.
    ''' </summary>
    <Table(Name:="dbo.UPDATE_FREQUENCY_CODES")> _
    Public Class UpdateFrequency
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        ''' <summary>
        ''' One shared args instance with an empty property name is reused for every
        ''' PropertyChanging raise, so no allocation happens per change and no single property is
        ''' named.
        ''' </summary>
        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Sub New()
            MyBase.New
            ' The callbacks tie the collection to the Dataset's back-reference: adding a Dataset
            ' runs attach_DATASETs, and removing one runs detach_DATASETs.
            Me._DATASETs = New EntitySet(Of Dataset)(AddressOf Me.attach_DATASETs, AddressOf Me.detach_DATASETs)
        End Sub
        Private _UpdateFrequencyCode As String

        Private _Name As String

        Private _DATASETs As EntitySet(Of Dataset)

        ''' <summary>
        ''' The primary key is at most 5 characters and required by the column mapping.
        ''' </summary>
        <Column(Name:="UPDATE_FREQUENCY_CODE", Storage:="_UpdateFrequencyCode", DbType:="NVarChar(5) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
        Public Property UpdateFrequencyCode() As String
            Get
                Return Me._UpdateFrequencyCode
            End Get
            Set(ByVal value As String)
                ' The shared String.Equals accepts Nothing on either side and compares ordinally,
                ' so "d" and "D" count as different, while Nothing to Nothing raises no events.
                If (String.Equals(Me._UpdateFrequencyCode, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._UpdateFrequencyCode = value
                    Me.SendPropertyChanged("UpdateFrequencyCode")
                End If
            End Set
        End Property

        <Column(Name:="NAME", Storage:="_Name", DbType:="NVarChar(25) NOT NULL", CanBeNull:=False)> _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Name, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Name = value
                    Me.SendPropertyChanged("Name")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Parent side of the link: this entity's UpdateFrequencyCode is matched against the
        ''' UPDATE_FREQUENCY_CODE member of Dataset, and no foreign key is declared here.
        ''' </summary>
        <Association(Name:="UpdateFrequency_DATASET", Storage:="_DATASETs", ThisKey:="UpdateFrequencyCode", OtherKey:="UPDATE_FREQUENCY_CODE")> _
        Public Property DATASETs() As EntitySet(Of Dataset)
            Get
                Return Me._DATASETs
            End Get
            Set(ByVal value As EntitySet(Of Dataset))
                ' Assign fills the existing EntitySet instead of replacing the field, so the
                ' attach and detach callbacks wired in the constructor stay in place.
                Me._DATASETs.Assign(value)
            End Set
        End Property

        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        Protected Overridable Sub SendPropertyChanging()
            ' The test reads the event's hidden backing delegate, so nothing is raised when no
            ' handler is subscribed.
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub

        ''' <summary>
        ''' Runs when a Dataset is added to DATASETs: it first reports that this parent is changing,
        ''' then points the added Dataset's UpdateFrequency at this instance.
        ''' </summary>
        Private Sub attach_DATASETs(ByVal entity As Dataset)
            Me.SendPropertyChanging()
            entity.UpdateFrequency = Me
        End Sub

        Private Sub detach_DATASETs(ByVal entity As Dataset)
            ' Runs when a Dataset leaves DATASETs and clears that Dataset's UpdateFrequency, the
            ' reverse of attach_DATASETs.
            Me.SendPropertyChanging()
            entity.UpdateFrequency = Nothing
        End Sub


    End Class

    ''' <summary>
    ''' Maps one row that links a dataset to another dataset by ID, with an optional name and URL,
    ''' and is the child end of its owning Dataset.
    ''' </summary>
    <Table(Name:="dbo.RELATED_DATASETS")> _
    Public Class RelatedDataset
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Sub New()
            MyBase.New
            ' The default EntityRef holds no entity and has HasLoadedOrAssignedValue False until
            ' an entity is loaded or assigned, which the DATASET setter relies on.
            Me._DATASET = CType(Nothing, EntityRef(Of Dataset))
        End Sub
        Private _DatasetRelationshipID As Integer

        Private _DatasetID As Integer

        Private _RelatedDatasetID As System.Nullable(Of Integer)

        Private _Name As String

        Private _Url As String

        Private _DATASET As EntityRef(Of Dataset)

        ''' <summary>
        ''' The database generates the key, and AutoSync.OnInsert copies it back into the field
        ''' after insert, so a new unsaved object reads 0 here.
        ''' </summary>
        <Column(Name:="DATASET_RELATIONSHIP_ID", Storage:="_DatasetRelationshipID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property DatasetRelationshipID() As Integer
            Get
                Return Me._DatasetRelationshipID
            End Get
            Set(ByVal value As Integer)
                If ((Me._DatasetRelationshipID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._DatasetRelationshipID = value
                    Me.SendPropertyChanged("DatasetRelationshipID")
                End If
            End Set
        End Property

        <Column(Name:="DATASET_ID", Storage:="_DatasetID", DbType:="Int NOT NULL")> _
        Public Property DatasetID() As Integer
            Get
                Return Me._DatasetID
            End Get
            Set(ByVal value As Integer)
                If ((Me._DatasetID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._DatasetID = value
                    Me.SendPropertyChanged("DatasetID")
                End If
            End Set
        End Property

        <Column(Name:="RELATED_DATASET_ID", Storage:="_RelatedDatasetID", DbType:="Int NOT NULL")> _
        Public Property RelatedDatasetID() As System.Nullable(Of Integer)
            Get
                Return Me._RelatedDatasetID
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                ' Nullable Equals compares both HasValue and the value, so Nothing to Nothing is
                ' no change, but Nothing to 0 is a change and raises both events.
                If (Me._RelatedDatasetID.Equals(value) = False) Then
                    Me.SendPropertyChanging()
                    Me._RelatedDatasetID = value
                    Me.SendPropertyChanged("RelatedDatasetID")
                End If
            End Set
        End Property

        <Column(Name:="NAME", Storage:="_Name", DbType:="NVarChar(250)")> _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Name, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Name = value
                    Me.SendPropertyChanged("Name")
                End If
            End Set
        End Property

        <Column(Name:="URL", Storage:="_Url", DbType:="NVarChar(512)")> _
        Public Property Url() As String
            Get
                Return Me._Url
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Url, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Url = value
                    Me.SendPropertyChanged("Url")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Child side of the link: DatasetID here holds the key matched against the DATASET_ID
        ''' member of Dataset.
        ''' </summary>
        <Association(Name:="DATASET_RelatedDataset", Storage:="_DATASET", ThisKey:="DatasetID", OtherKey:="DATASET_ID", IsForeignKey:=True)> _
        Public Property DATASET() As Dataset
            Get
                Return Me._DATASET.Entity
            End Get
            Set(ByVal value As Dataset)
                Dim previousValue As Dataset = Me._DATASET.Entity
                ' The second test lets the first assignment run even when it sets Nothing over an
                ' empty ref, so DatasetID is still written and the ref becomes marked as assigned.
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (Me._DATASET.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If (Not (previousValue) Is Nothing) Then
                        ' The ref is cleared before the old parent's collection is changed. If the
                        ' collection's detach callback sets this property back to Nothing, that
                        ' nested call finds an equal, assigned value and returns instead of
                        ' recursing.
                        Me._DATASET.Entity = Nothing
                        previousValue.RelatedDatasets.Remove(Me)
                    End If
                    Me._DATASET.Entity = value
                    If (Not (value) Is Nothing) Then
                        ' The ref already holds the new parent before Add runs. An attach callback
                        ' that sets this property again therefore sees the same entity and does
                        ' nothing.
                        value.RelatedDatasets.Add(Me)
                        ' The key is copied into the backing field without going through the
                        ' DatasetID setter, so only the DATASET change is announced. Assigning a
                        ' Dataset whose DATASET_ID is 42 leaves DatasetID at 42.
                        Me._DatasetID = value.DATASET_ID
                    Else
                        ' With no parent, the foreign key falls back to 0.
                        Me._DatasetID = 0
                    End If
                    Me.SendPropertyChanged("DATASET")
                End If
            End Set
        End Property

        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub


    End Class

    ''' <summary>
    ''' Maps one field and value pair that belongs to a DatasetView row and is the child end of that
    ''' view.
    ''' </summary>
    <Table(Name:="dbo.VIEW_FILTERS")> _
    Public Class ViewFilter
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Sub New()
            MyBase.New
            ' Starts with an empty EntityRef whose HasLoadedOrAssignedValue is False, as the
            ' DatasetView setter expects.
            Me._DatasetView = CType(Nothing, EntityRef(Of DatasetView))
        End Sub
        Private _ViewFilterID As Integer

        Private _DatasetViewID As Integer

        Private _Field As String

        Private _Value As String

        Private _DatasetView As EntityRef(Of DatasetView)

        ''' <summary>
        ''' The key is database-generated and read back after insert by AutoSync.OnInsert, so it is
        ''' 0 before the row is saved.
        ''' </summary>
        <Column(Name:="VIEW_FILTER_ID", Storage:="_ViewFilterID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True)> _
        Public Property ViewFilterID() As Integer
            Get
                Return Me._ViewFilterID
            End Get
            Set(ByVal value As Integer)
                If ((Me._ViewFilterID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._ViewFilterID = value
                    Me.SendPropertyChanged("ViewFilterID")
                End If
            End Set
        End Property

        <Column(Name:="DATASET_VIEW_ID", Storage:="_DatasetViewID", DbType:="Int NOT NULL")> _
        Public Property DatasetViewID() As Integer
            Get
                Return Me._DatasetViewID
            End Get
            Set(ByVal value As Integer)
                If ((Me._DatasetViewID = value) _
                            = False) Then
                    Me.SendPropertyChanging()
                    Me._DatasetViewID = value
                    Me.SendPropertyChanged("DatasetViewID")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Field and Value are both required and at most 50 characters each.
        ''' </summary>
        <Column(Name:="FIELD", Storage:="_Field", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property Field() As String
            Get
                Return Me._Field
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Field, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Field = value
                    Me.SendPropertyChanged("Field")
                End If
            End Set
        End Property

        <Column(Name:="VALUE", Storage:="_Value", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
        Public Property Value() As String
            Get
                Return Me._Value
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Value, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Value = value
                    Me.SendPropertyChanged("Value")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The local DatasetViewID is matched against DatasetView's member of the same name, and
        ''' this side owns the foreign key.
        ''' </summary>
        <Association(Name:="DatasetView_ViewFilter", Storage:="_DatasetView", ThisKey:="DatasetViewID", OtherKey:="DatasetViewID", IsForeignKey:=True)> _
        Public Property DatasetView() As DatasetView
            Get
                Return Me._DatasetView.Entity
            End Get
            Set(ByVal value As DatasetView)
                Dim previousValue As DatasetView = Me._DatasetView.Entity
                ' Runs on a real change or on the first assignment, following the same order of
                ' steps as RelatedDataset.DATASET.
                If ((Object.Equals(previousValue, value) = False) _
                            OrElse (Me._DatasetView.HasLoadedOrAssignedValue = False)) Then
                    Me.SendPropertyChanging()
                    If (Not (previousValue) Is Nothing) Then
                        ' Clearing the ref before Remove means a detach callback that resets this
                        ' property meets an equal value and stops.
                        Me._DatasetView.Entity = Nothing
                        previousValue.ViewFilters.Remove(Me)
                    End If
                    Me._DatasetView.Entity = value
                    If (Not (value) Is Nothing) Then
                        value.ViewFilters.Add(Me)
                        ' The parent's key goes straight into the field, so a view with
                        ' DatasetViewID 7 leaves DatasetViewID 7 here, and Nothing leaves 0.
                        Me._DatasetViewID = value.DatasetViewID
                    Else
                        Me._DatasetViewID = 0
                    End If
                    Me.SendPropertyChanged("DatasetView")
                End If
            End Set
        End Property

        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub


    End Class

    ''' <summary>
    ''' Maps one view type code row, keyed by a code with a display name, and is the parent end of
    ''' its View rows.
    ''' </summary>
    <Table(Name:="dbo.VIEW_TYPE_CODES")> _
    Public Class ViewType
        Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
        Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

        Sub New()
            MyBase.New
            ' Adding a View to Views runs attach_Views, and removing one runs detach_Views, so
            ' each View's ViewType stays tied to its membership here.
            Me._Views = New EntitySet(Of View)(AddressOf Me.attach_Views, AddressOf Me.detach_Views)
        End Sub
        Private _ViewTypeCode As String

        Private _Name As String

        Private _Views As EntitySet(Of View)

        ''' <summary>
        ''' The primary key is at most 10 characters and required, and is compared ordinally like
        ''' the other string setters.
        ''' </summary>
        <Column(Name:="VIEW_TYPE_CODE", Storage:="_ViewTypeCode", DbType:="NVarChar(10) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
        Public Property ViewTypeCode() As String
            Get
                Return Me._ViewTypeCode
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._ViewTypeCode, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._ViewTypeCode = value
                    Me.SendPropertyChanged("ViewTypeCode")
                End If
            End Set
        End Property

        <Column(Name:="NAME", Storage:="_Name", DbType:="NVarChar(25) NOT NULL", CanBeNull:=False)> _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                If (String.Equals(Me._Name, value) = False) Then
                    Me.SendPropertyChanging()
                    Me._Name = value
                    Me.SendPropertyChanged("Name")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Parent side of the link: ViewTypeCode here is matched against View's ViewTypeCode.
        ''' </summary>
        <Association(Name:="ViewType_View", Storage:="_Views", ThisKey:="ViewTypeCode", OtherKey:="ViewTypeCode")> _
        Public Property Views() As EntitySet(Of View)
            Get
                Return Me._Views
            End Get
            Set(ByVal value As EntitySet(Of View))
                ' Assign fills the existing set in place, so the constructor's callbacks remain
                ' attached.
                Me._Views.Assign(value)
            End Set
        End Property

        Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        Protected Overridable Sub SendPropertyChanging()
            If (Not (Me.PropertyChangingEvent) Is Nothing) Then
                RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
            End If
        End Sub

        Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub

        ''' <summary>
        ''' Runs when a View is added to Views: it reports this parent changing, then points the
        ''' View's ViewType at this instance.
        ''' </summary>
        Private Sub attach_Views(ByVal entity As View)
            Me.SendPropertyChanging()
            entity.ViewType = Me
        End Sub

        ''' <summary>
        ''' Runs when a View is removed from Views and clears its ViewType, the reverse of
        ''' attach_Views.
        ''' </summary>
        Private Sub detach_Views(ByVal entity As View)
            Me.SendPropertyChanging()
            entity.ViewType = Nothing
        End Sub


    End Class


#End Region

End Namespace
