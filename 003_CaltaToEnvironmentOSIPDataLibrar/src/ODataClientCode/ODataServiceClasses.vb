' Defines client-side classes for reading Species, SpeciesEducationLink and SpeciesHerd records
' from an OData service, plus query classes that address one record by path. Each entity keeps its
' data in private fields. Every property setter stores the new value and then raises
' PropertyChanged with that property's name, so data binding and change tracking see each
' assignment. The *Single classes extend DataServiceQuerySingle and share the DataServiceContext
' they were built with. Their navigation properties lazily build a child query whose path is this
' query's path plus one segment, and they throw NotSupportedException when the query was marked
' non-composable.
Imports System.ComponentModel

Namespace ODataClientCode
''' <summary>
''' KeyAttribute("Id") tells the OData client that Id is the key that identifies each Species.
''' EntitySetAttribute names the set the context uses for this type. OriginalNameAttribute maps the
''' class to the service's type name, which is the same here.
''' </summary>
<Microsoft.OData.Client.KeyAttribute("Id")> _
<Microsoft.OData.Client.EntitySetAttribute("Species")> _
<Microsoft.OData.Client.OriginalNameAttribute("Species")> _
Public Class Species
    Implements INotifyPropertyChanged

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Name As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _AlbertaMostRecentStatus As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _AlbertaMostRecentStatusYear As Integer

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _StatusColourCode As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _GraphSource As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Id As Integer

    ''' <summary>
    ''' The collection navigation fields start as empty collections with no context and
    ''' TrackingMode.None. A new Species therefore has non-Nothing collections, and items added to
    ''' them are not reported to any DataServiceContext by the collection itself.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesEducationLinks As Microsoft.OData.Client.DataServiceCollection(Of SpeciesEducationLink) = New Microsoft.OData.Client.DataServiceCollection(Of SpeciesEducationLink)(Nothing, Microsoft.OData.Client.TrackingMode.None)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesHerds As Microsoft.OData.Client.DataServiceCollection(Of SpeciesHerd) = New Microsoft.OData.Client.DataServiceCollection(Of SpeciesHerd)(Nothing, Microsoft.OData.Client.TrackingMode.None)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesPopulation As Microsoft.OData.Client.DataServiceCollection(Of SpeciesPopulation) = New Microsoft.OData.Client.DataServiceCollection(Of SpeciesPopulation)(Nothing, Microsoft.OData.Client.TrackingMode.None)

    ''' <summary>
    ''' Sets only the two non-nullable Integer properties; Name, status, colour and graph fields
    ''' stay Nothing. For example, CreateSpecies(2015, 7) returns Id = 7,
    ''' AlbertaMostRecentStatusYear = 2015 and Name = Nothing. Both arguments are Integer, so
    ''' swapping them still compiles but stores the wrong values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Public Shared Function CreateSpecies(albertaMostRecentStatusYear As Integer, ID As Integer) As Species
        Dim newSpecies As Species = New Species()
        ' Assigns through the property rather than the field, so PropertyChanged is raised, though
        ' no handler can be attached yet on a fresh instance.
        newSpecies.AlbertaMostRecentStatusYear = albertaMostRecentStatusYear
        newSpecies.Id = ID
        Return newSpecies
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("Name")> _
    Public Property Name As String
        Get
            Return Me._Name
        End Get
        Set(value As String)
            ' The value is stored before the event is raised, so a handler that reads Name gets
            ' the new value. The event is raised on every set, even when the value is unchanged.
            Me._Name = value
            ' The name passed is a literal string; if the property is renamed, this string must
            ' change with it, or listeners will watch a name that no longer exists.
            Me.OnPropertyChanged("Name")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("AlbertaMostRecentStatus")> _
    Public Property AlbertaMostRecentStatus As String
        Get
            Return Me._AlbertaMostRecentStatus
        End Get
        Set(value As String)
            Me._AlbertaMostRecentStatus = value
            Me.OnPropertyChanged("AlbertaMostRecentStatus")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("AlbertaMostRecentStatusYear")> _
    Public Property AlbertaMostRecentStatusYear As Integer
        Get
            Return Me._AlbertaMostRecentStatusYear
        End Get
        Set(value As Integer)
            Me._AlbertaMostRecentStatusYear = value
            ' AlbertaMostRecentStatusYear is a plain Integer, so an entity with no value set holds
            ' 0 rather than Nothing.
            Me.OnPropertyChanged("AlbertaMostRecentStatusYear")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("StatusColourCode")> _
    Public Property StatusColourCode As String
        Get
            Return Me._StatusColourCode
        End Get
        Set(value As String)
            Me._StatusColourCode = value
            Me.OnPropertyChanged("StatusColourCode")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("GraphSource")> _
    Public Property GraphSource As String
        Get
            Return Me._GraphSource
        End Get
        Set(value As String)
            Me._GraphSource = value
            Me.OnPropertyChanged("GraphSource")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("Id")> _
    Public Property Id As Integer
        Get
            Return Me._Id
        End Get
        Set(value As Integer)
            ' Id is the property named by KeyAttribute, so its value is what identifies this
            ' entity to the service.
            Me._Id = value
            Me.OnPropertyChanged("Id")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("SpeciesEducationLinks")> _
    Public Property SpeciesEducationLinks As Microsoft.OData.Client.DataServiceCollection(Of SpeciesEducationLink)
        Get
            Return Me._SpeciesEducationLinks
        End Get
        Set(value As Microsoft.OData.Client.DataServiceCollection(Of SpeciesEducationLink))
            ' The setter accepts any collection, including Nothing. After that the getter returns
            ' Nothing, because only the field initializer guarantees a non-Nothing collection.
            Me._SpeciesEducationLinks = value
            Me.OnPropertyChanged("SpeciesEducationLinks")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("SpeciesHerds")> _
    Public Property SpeciesHerds As Microsoft.OData.Client.DataServiceCollection(Of SpeciesHerd)
        Get
            Return Me._SpeciesHerds
        End Get
        Set(value As Microsoft.OData.Client.DataServiceCollection(Of SpeciesHerd))
            Me._SpeciesHerds = value
            Me.OnPropertyChanged("SpeciesHerds")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("SpeciesPopulation")> _
    Public Property SpeciesPopulation As Microsoft.OData.Client.DataServiceCollection(Of SpeciesPopulation)
        Get
            Return Me._SpeciesPopulation
        End Get
        Set(value As Microsoft.OData.Client.DataServiceCollection(Of SpeciesPopulation))
            Me._SpeciesPopulation = value
            Me.OnPropertyChanged("SpeciesPopulation")
        End Set
    End Property

    ''' <summary>
    ''' Every setter in this class raises this event through OnPropertyChanged, with Me as the
    ''' sender.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Protected Overridable Sub OnPropertyChanged([property] As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
    End Sub

End Class

''' <summary>
''' Represents a query for a single SpeciesEducationLink that is addressed by a path. Through
''' Species it can navigate to that link's related species without running a query.
''' </summary>
<Microsoft.OData.Client.OriginalNameAttribute("SpeciesEducationLinkSingle")> _
Public Class SpeciesEducationLinkSingle
    Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of SpeciesEducationLink)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Species As SpeciesSingle

    ''' <summary>
    ''' Leaves composability to the base class default; only the three-argument overload lets the
    ''' caller choose it.
    ''' </summary>
    Public Sub New(context As Microsoft.OData.Client.DataServiceContext, path As String)
        MyBase.New(context, path)
    End Sub

    ''' <summary>
    ''' Passing isComposable = False makes the Species navigation property throw, so use it only
    ''' when nothing will be chained after this query.
    ''' </summary>
    Public Sub New(context As Microsoft.OData.Client.DataServiceContext, path As String, isComposable As Boolean)
        MyBase.New(context, path, isComposable)
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Public ReadOnly Property Species As SpeciesSingle
        Get
            ' Navigation appends a path segment to this query. That is only meaningful when this
            ' query can be composed further, so the property fails early instead of building an
            ' invalid path.
            If Not MyBase.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If

            ' Built on first access and cached, so repeated reads return the same SpeciesSingle
            ' instance. Its path is fixed from this query's path at that moment. For example, a
            ' query over SpeciesEducationLinks(3) yields a child query for
            ' SpeciesEducationLinks(3)/Species.
            If Me._Species Is Nothing Then
                Me._Species = New SpeciesSingle(MyBase.Context, MyBase.GetPath("Species"))
            End If

            Return Me._Species
        End Get
    End Property

End Class

''' <summary>
''' A SpeciesEducationLink entity, keyed by Id in the SpeciesEducationLinks set, that belongs to a
''' species both through SpeciesId and through the Species navigation reference.
''' </summary>
<Microsoft.OData.Client.KeyAttribute("Id")> _
<Microsoft.OData.Client.EntitySetAttribute("SpeciesEducationLinks")> _
<Microsoft.OData.Client.OriginalNameAttribute("SpeciesEducationLink")> _
Public Class SpeciesEducationLink
    Implements INotifyPropertyChanged

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesId As Integer

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesName As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _LinkType As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _LinkName As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _UrlOrEmbed As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Url As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _EmbedLink As String

    ''' <summary>
    ''' SortOrder is the only nullable scalar in this class: Nothing means no order was given,
    ''' unlike the Integer fields, which default to 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SortOrder As System.Nullable(Of Integer)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _DisplayIconName As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Id As Integer

    ''' <summary>
    ''' The Species reference is Nothing until it is loaded or assigned. It is stored independently
    ''' of _SpeciesId, so neither is updated when the other changes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Species As Species

    ''' <summary>
    ''' Sets only the Integer fields SpeciesId and Id. The Species reference stays Nothing, so
    ''' CreateSpeciesEducationLink(5, 12) points at species 5 by number only.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Public Shared Function CreateSpeciesEducationLink(speciesId As Integer, ID As Integer) As SpeciesEducationLink
        Dim newSpeciesEducationLink As SpeciesEducationLink = New SpeciesEducationLink()
        newSpeciesEducationLink.SpeciesId = speciesId
        newSpeciesEducationLink.Id = ID
        Return newSpeciesEducationLink
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("SpeciesId")> _
    Public Property SpeciesId As Integer
        Get
            Return Me._SpeciesId
        End Get
        Set(value As Integer)
            ' Changing SpeciesId does not touch the Species reference, so the two can disagree
            ' until one of them is set to match.
            Me._SpeciesId = value
            Me.OnPropertyChanged("SpeciesId")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("SpeciesName")> _
    Public Property SpeciesName As String
        Get
            Return Me._SpeciesName
        End Get
        Set(value As String)
            Me._SpeciesName = value
            Me.OnPropertyChanged("SpeciesName")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("LinkType")> _
    Public Property LinkType As String
        Get
            Return Me._LinkType
        End Get
        Set(value As String)
            Me._LinkType = value
            Me.OnPropertyChanged("LinkType")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("LinkName")> _
    Public Property LinkName As String
        Get
            Return Me._LinkName
        End Get
        Set(value As String)
            Me._LinkName = value
            Me.OnPropertyChanged("LinkName")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("UrlOrEmbed")> _
    Public Property UrlOrEmbed As String
        Get
            Return Me._UrlOrEmbed
        End Get
        Set(value As String)
            Me._UrlOrEmbed = value
            Me.OnPropertyChanged("UrlOrEmbed")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("Url")> _
    Public Property Url As String
        Get
            Return Me._Url
        End Get
        Set(value As String)
            Me._Url = value
            Me.OnPropertyChanged("Url")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("EmbedLink")> _
    Public Property EmbedLink As String
        Get
            Return Me._EmbedLink
        End Get
        Set(value As String)
            Me._EmbedLink = value
            Me.OnPropertyChanged("EmbedLink")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("SortOrder")> _
    Public Property SortOrder As System.Nullable(Of Integer)
        Get
            Return Me._SortOrder
        End Get
        Set(value As System.Nullable(Of Integer))
            ' Nothing is stored as-is and still raises PropertyChanged, so listeners must handle a
            ' Nothing value.
            Me._SortOrder = value
            Me.OnPropertyChanged("SortOrder")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("DisplayIconName")> _
    Public Property DisplayIconName As String
        Get
            Return Me._DisplayIconName
        End Get
        Set(value As String)
            Me._DisplayIconName = value
            Me.OnPropertyChanged("DisplayIconName")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("Id")> _
    Public Property Id As Integer
        Get
            Return Me._Id
        End Get
        Set(value As Integer)
            Me._Id = value
            Me.OnPropertyChanged("Id")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("Species")> _
    Public Property Species As Species
        Get
            Return Me._Species
        End Get
        Set(value As Species)
            ' Assigning a Species object leaves SpeciesId unchanged; callers that need both to
            ' agree must set both.
            Me._Species = value
            Me.OnPropertyChanged("Species")
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Protected Overridable Sub OnPropertyChanged([property] As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
    End Sub

End Class

''' <summary>
''' Represents a query for a single SpeciesHerd. It offers one single-valued navigation, to Species,
''' and one collection-valued navigation, to SpeciesHerdPopulation, both derived from this query's
''' path.
''' </summary>
<Microsoft.OData.Client.OriginalNameAttribute("SpeciesHerdSingle")> _
Public Class SpeciesHerdSingle
    Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of SpeciesHerd)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Species As SpeciesSingle

    ''' <summary>
    ''' A collection navigation is held as a DataServiceQuery over many results, not as a *Single,
    ''' because the segment yields a set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesHerdPopulation As Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerdPopulation)

    Public Sub New(context As Microsoft.OData.Client.DataServiceContext, path As String)
        MyBase.New(context, path)
    End Sub

    Public Sub New(context As Microsoft.OData.Client.DataServiceContext, path As String, isComposable As Boolean)
        MyBase.New(context, path, isComposable)
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Public ReadOnly Property Species As SpeciesSingle
        Get
            If Not MyBase.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If

            If Me._Species Is Nothing Then
                ' Same lazy, cached pattern as the other Single classes: the child query shares
                ' this query's context and appends the Species segment.
                Me._Species = New SpeciesSingle(MyBase.Context, MyBase.GetPath("Species"))
            End If

            Return Me._Species
        End Get
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Public ReadOnly Property SpeciesHerdPopulation As Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerdPopulation)
        Get
            ' This guard runs before the cache check, so even a previously built query is not
            ' returned once the query is non-composable.
            If Not MyBase.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If

            If Me._SpeciesHerdPopulation Is Nothing Then
                ' CreateQuery on the shared context only builds the query; as with any
                ' DataServiceQuery, nothing is sent to the service until it is executed or
                ' enumerated. The result is cached, so later reads reuse the same query object.
                Me._SpeciesHerdPopulation = MyBase.Context.CreateQuery(Of SpeciesHerdPopulation)(MyBase.GetPath("SpeciesHerdPopulation"))
            End If

            Return Me._SpeciesHerdPopulation
        End Get
    End Property

End Class

''' <summary>
''' A SpeciesHerd entity, keyed by Id in the SpeciesHerds set. It carries status fields like
''' Species, a SpeciesId and Species reference to its parent, and a collection of
''' SpeciesHerdPopulation records.
''' </summary>
<Microsoft.OData.Client.KeyAttribute("Id")> _
<Microsoft.OData.Client.EntitySetAttribute("SpeciesHerds")> _
<Microsoft.OData.Client.OriginalNameAttribute("SpeciesHerd")> _
Public Class SpeciesHerd
    Implements INotifyPropertyChanged

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesId As Integer

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _HerdName As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _AlbertaMostRecentStatus As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _AlbertaMostRecentStatusYear As Integer

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _StatusColourCode As String

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Id As Integer

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _Species As Species

    ''' <summary>
    ''' Starts as an empty, untracked collection for the same reason as the Species collections: new
    ''' herds never expose Nothing until a caller assigns it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesHerdPopulation As Microsoft.OData.Client.DataServiceCollection(Of SpeciesHerdPopulation) = New Microsoft.OData.Client.DataServiceCollection(Of SpeciesHerdPopulation)(Nothing, Microsoft.OData.Client.TrackingMode.None)

    ''' <summary>
    ''' Requires the three non-nullable Integer fields in the order speciesId,
    ''' albertaMostRecentStatusYear, ID. For example, CreateSpeciesHerd(5, 2018, 40) gives a herd
    ''' with Id 40 under species 5; all three are Integer, so a misordered call compiles silently.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Public Shared Function CreateSpeciesHerd(speciesId As Integer, albertaMostRecentStatusYear As Integer, ID As Integer) As SpeciesHerd
        Dim newSpeciesHerd As SpeciesHerd = New SpeciesHerd()
        newSpeciesHerd.SpeciesId = speciesId
        newSpeciesHerd.AlbertaMostRecentStatusYear = albertaMostRecentStatusYear
        newSpeciesHerd.Id = ID
        Return newSpeciesHerd
    End Function

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("SpeciesId")> _
    Public Property SpeciesId As Integer
        Get
            Return Me._SpeciesId
        End Get
        Set(value As Integer)
            ' Like the link class, updating SpeciesId here does not update the Species reference.
            Me._SpeciesId = value
            Me.OnPropertyChanged("SpeciesId")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("HerdName")> _
    Public Property HerdName As String
        Get
            Return Me._HerdName
        End Get
        Set(value As String)
            Me._HerdName = value
            Me.OnPropertyChanged("HerdName")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("AlbertaMostRecentStatus")> _
    Public Property AlbertaMostRecentStatus As String
        Get
            Return Me._AlbertaMostRecentStatus
        End Get
        Set(value As String)
            Me._AlbertaMostRecentStatus = value
            Me.OnPropertyChanged("AlbertaMostRecentStatus")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("AlbertaMostRecentStatusYear")> _
    Public Property AlbertaMostRecentStatusYear As Integer
        Get
            Return Me._AlbertaMostRecentStatusYear
        End Get
        Set(value As Integer)
            ' The year is an Integer, so 0 is the value of a herd whose year was never set.
            Me._AlbertaMostRecentStatusYear = value
            Me.OnPropertyChanged("AlbertaMostRecentStatusYear")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("StatusColourCode")> _
    Public Property StatusColourCode As String
        Get
            Return Me._StatusColourCode
        End Get
        Set(value As String)
            Me._StatusColourCode = value
            Me.OnPropertyChanged("StatusColourCode")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("Id")> _
    Public Property Id As Integer
        Get
            Return Me._Id
        End Get
        Set(value As Integer)
            Me._Id = value
            Me.OnPropertyChanged("Id")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("Species")> _
    Public Property Species As Species
        Get
            Return Me._Species
        End Get
        Set(value As Species)
            ' Setting the parent Species reference leaves SpeciesId as it was; the two are kept
            ' only by the caller.
            Me._Species = value
            Me.OnPropertyChanged("Species")
        End Set
    End Property

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    <Microsoft.OData.Client.OriginalNameAttribute("SpeciesHerdPopulation")> _
    Public Property SpeciesHerdPopulation As Microsoft.OData.Client.DataServiceCollection(Of SpeciesHerdPopulation)
        Get
            Return Me._SpeciesHerdPopulation
        End Get
        Set(value As Microsoft.OData.Client.DataServiceCollection(Of SpeciesHerdPopulation))
            ' Replacing the collection drops the initial empty one, and Nothing is accepted, so
            ' readers of SpeciesHerdPopulation must allow for Nothing after a set.
            Me._SpeciesHerdPopulation = value
            Me.OnPropertyChanged("SpeciesHerdPopulation")
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Protected Overridable Sub OnPropertyChanged([property] As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
    End Sub

End Class

''' <summary>
''' Represents a query for a single SpeciesHerdPopulation, whose only navigation leads back to its
''' owning SpeciesHerd as a composable SpeciesHerdSingle.
''' </summary>
<Microsoft.OData.Client.OriginalNameAttribute("SpeciesHerdPopulationSingle")> _
Public Class SpeciesHerdPopulationSingle
    Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of SpeciesHerdPopulation)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Private _SpeciesHerd As SpeciesHerdSingle

    ''' <summary>
    ''' The two constructors match the other Single classes; only the three-argument one can turn
    ''' composability off.
    ''' </summary>
    Public Sub New(context As Microsoft.OData.Client.DataServiceContext, path As String)
        MyBase.New(context, path)
    End Sub

    Public Sub New(context As Microsoft.OData.Client.DataServiceContext, path As String, isComposable As Boolean)
        MyBase.New(context, path, isComposable)
    End Sub

    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")> _
    Public ReadOnly Property SpeciesHerd As SpeciesHerdSingle
        Get
            ' When not composable, the SpeciesHerd navigation throws, so chaining from a
            ' population query to its herd and onward to Species works only on composable queries.
            If Not MyBase.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If

            If Me._SpeciesHerd Is Nothing Then
                ' The cached SpeciesHerdSingle can itself navigate further. For example, a path
                ' ending in SpeciesHerdPopulation(2) becomes one ending in
                ' SpeciesHerdPopulation(2)/SpeciesHerd, and from there /Species.
                Me._SpeciesHerd = New SpeciesHerdSingle(MyBase.Context, MyBase.GetPath("SpeciesHerd"))
            End If

            Return Me._SpeciesHerd
        End Get
    End Property

End Class

End Namespace
