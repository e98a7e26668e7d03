' Defines client-side entity classes and single-entity query wrappers for an OData service.
' SpeciesHerdPopulation, SpeciesIcon, SpeciesPopulation and Status hold one row each; attributes
' map each of them to an entity set and mark Id as its key. The matching ...Single classes derive
' from DataServiceQuerySingle so that a query for one entity can be addressed by a path. Each
' entity property setter stores its value and then calls OnPropertyChanged, which raises
' PropertyChanged only when a handler is attached, so a binding or change-tracking consumer can
' observe edits. The static Create* factories fill only the non-nullable fields, and
' SpeciesPopulationSingle.Species builds its navigation query once and then caches it.
Option Strict On
Option Explicit On
Option Infer Off


Imports System
Imports System.ComponentModel
Imports Microsoft.OData.Edm.Library.Annotations
Imports Microsoft.OData.Client


Namespace ODataClientCode
    
    ''' <summary>
    ''' KeyAttribute tells the OData client that Id identifies each entity, EntitySetAttribute names
    ''' the set it belongs to, and OriginalNameAttribute maps this class to the service's type name.
    ''' If the class is renamed, the attribute values must stay as they are, or the client will no
    ''' longer match the payloads.
    ''' </summary>
    <Global.Microsoft.OData.Client.KeyAttribute("Id"),  _
     Global.Microsoft.OData.Client.EntitySetAttribute("SpeciesHerdPopulations"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesHerdPopulation")>  _
    Public Class SpeciesHerdPopulation
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Herd reference stored as a plain Integer, so it reads 0 until something assigns it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _HerdId As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _HerdName As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _PopulationYear As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _COSEWICStatus As String
        
        ''' <summary>
        ''' Unlike SpeciesPopulation.Population, this is a non-nullable Integer, so it cannot
        ''' represent an absent count and reads 0 until assigned.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Population As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _StatusColourCode As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Source As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Id As Integer
        
        ''' <summary>
        ''' Reference to the related SpeciesHerd entity; it stays Nothing unless that entity is
        ''' assigned or loaded into it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesHerd As SpeciesHerd
        
        ''' <summary>
        ''' VB exposes this event's handler list as the implicit PropertyChangedEvent field, which
        ''' OnPropertyChanged tests before raising.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Sets the four non-nullable fields in the order the parameters arrive; the strings and
        ''' SpeciesHerd stay Nothing. All four parameters are Integer, so swapped arguments compile
        ''' silently. For example, CreateSpeciesHerdPopulation(3, 2010, 150, 42) yields HerdId 3,
        ''' PopulationYear 2010, Population 150 and Id 42. The setters run, but no handler can be
        ''' attached yet, so no event fires.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Shared Function CreateSpeciesHerdPopulation(ByVal herdId As Integer, ByVal populationYear As Integer, ByVal population As Integer, ByVal ID As Integer) As SpeciesHerdPopulation
            Dim newSpeciesHerdPopulation As SpeciesHerdPopulation = New SpeciesHerdPopulation()
            newSpeciesHerdPopulation.HerdId = herdId
            newSpeciesHerdPopulation.PopulationYear = populationYear
            newSpeciesHerdPopulation.Population = population
            newSpeciesHerdPopulation.Id = ID
            Return newSpeciesHerdPopulation
        End Function
        
        ''' <summary>
        ''' The setter raises PropertyChanged on every assignment, even when the new value equals
        ''' the old one.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("HerdId")>  _
        Public Property HerdId() As Integer
            Get
                Return Me._HerdId
            End Get
            Set
                Me._HerdId = value
                ' Listeners identify the changed member by this literal, so it must match the
                ' property name exactly and must be updated if the property is renamed.
                Me.OnPropertyChanged("HerdId")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("HerdName")>  _
        Public Property HerdName() As String
            Get
                Return Me._HerdName
            End Get
            Set
                Me._HerdName = value
                Me.OnPropertyChanged("HerdName")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("PopulationYear")>  _
        Public Property PopulationYear() As Integer
            Get
                Return Me._PopulationYear
            End Get
            Set
                Me._PopulationYear = value
                Me.OnPropertyChanged("PopulationYear")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("COSEWICStatus")>  _
        Public Property COSEWICStatus() As String
            Get
                Return Me._COSEWICStatus
            End Get
            Set
                Me._COSEWICStatus = value
                Me.OnPropertyChanged("COSEWICStatus")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Population")>  _
        Public Property Population() As Integer
            Get
                Return Me._Population
            End Get
            Set
                Me._Population = value
                Me.OnPropertyChanged("Population")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StatusColourCode")>  _
        Public Property StatusColourCode() As String
            Get
                Return Me._StatusColourCode
            End Get
            Set
                Me._StatusColourCode = value
                Me.OnPropertyChanged("StatusColourCode")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Source")>  _
        Public Property Source() As String
            Get
                Return Me._Source
            End Get
            Set
                Me._Source = value
                Me.OnPropertyChanged("Source")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the key named in KeyAttribute, so the client tells SpeciesHerdPopulations
        ''' entities apart by this value.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Id")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning this reference does not touch HerdId, and setting HerdId does not touch this
        ''' reference; the two are kept independently.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesHerd")>  _
        Public Property SpeciesHerd() As SpeciesHerd
            Get
                Return Me._SpeciesHerd
            End Get
            Set
                Me._SpeciesHerd = value
                Me.OnPropertyChanged("SpeciesHerd")
            End Set
        End Property
        
        ''' <summary>
        ''' Protected Overridable, so a subclass can intercept every property notification. Every
        ''' setter in the class funnels through here with its own property name.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' RaiseEvent already does nothing when no handlers exist; this guard additionally
            ' skips allocating the event arguments in that case.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Typed query for a single SpeciesIcon at a given path. It has no navigation members because
    ''' SpeciesIcon declares no references.
    ''' </summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesIconSingle")>  _
    Public Class SpeciesIconSingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of SpeciesIcon)
        
        ''' <summary>
        ''' Passes the context and path straight to the base class and leaves composability at the
        ''' base class's default.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        ''' <summary>
        ''' Lets the caller state whether further segments may be appended. In
        ''' SpeciesPopulationSingle, an instance created with False throws when navigated.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
    End Class
    
    ''' <summary>
    ''' Entity for the SpeciesIcons set, keyed by Id. Its two string fields carry no validation and
    ''' stay Nothing until set.
    ''' </summary>
    <Global.Microsoft.OData.Client.KeyAttribute("Id"),  _
     Global.Microsoft.OData.Client.EntitySetAttribute("SpeciesIcons"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesIcon")>  _
    Public Class SpeciesIcon
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesName As String
        
        ''' <summary>
        ''' Stored exactly as given; the class does not check the string's format or content.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _IconSVGPath As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Id As Integer
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Only Id is required. For example, CreateSpeciesIcon(7) returns an icon with Id 7, while
        ''' SpeciesName and IconSVGPath are still Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Shared Function CreateSpeciesIcon(ByVal ID As Integer) As SpeciesIcon
            Dim newSpeciesIcon As SpeciesIcon = New SpeciesIcon()
            newSpeciesIcon.Id = ID
            Return newSpeciesIcon
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesName")>  _
        Public Property SpeciesName() As String
            Get
                Return Me._SpeciesName
            End Get
            Set
                Me._SpeciesName = value
                Me.OnPropertyChanged("SpeciesName")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("IconSVGPath")>  _
        Public Property IconSVGPath() As String
            Get
                Return Me._IconSVGPath
            End Get
            Set
                Me._IconSVGPath = value
                Me.OnPropertyChanged("IconSVGPath")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Id")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        
        ''' <summary>
        ''' Same notification pattern as in SpeciesHerdPopulation: it raises PropertyChanged only if
        ''' a handler is attached.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Single-entity query for SpeciesPopulation that can also be navigated to the related Species.
    ''' </summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesPopulationSingle")>  _
    Public Class SpeciesPopulationSingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of SpeciesPopulation)
        
        ''' <summary>
        ''' Cache for the navigation query; it is Nothing until Species is first read and is reused
        ''' afterwards.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Species As SpeciesSingle
        
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
        
        ''' <summary>
        ''' Builds the query for the related Species on first access and returns that same instance
        ''' on later reads. The composability check runs before the cache is consulted, so a
        ''' non-composable instance throws on every read and never fills the cache.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property Species() As SpeciesSingle
            Get
                ' For example, an instance constructed with isComposable False throws
                ' NotSupportedException here, whether or not Species was read before.
                If (Not (Me.IsComposable)) Then
                    Throw New Global.System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._Species Is Nothing) Then
                    ' GetPath extends this query's own path with the Species segment, and the new
                    ' query shares this query's context.
                    Me._Species = New SpeciesSingle(Me.Context, Me.GetPath("Species"))
                End If
                Return Me._Species
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Entity for the SpeciesPopulations set, keyed by Id. It mirrors SpeciesHerdPopulation but
    ''' refers to a species rather than a herd.
    ''' </summary>
    <Global.Microsoft.OData.Client.KeyAttribute("Id"),  _
     Global.Microsoft.OData.Client.EntitySetAttribute("SpeciesPopulations"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesPopulation")>  _
    Public Class SpeciesPopulation
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesId As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesName As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _COSEWICStatus As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _PopulationYear As Integer
        
        ''' <summary>
        ''' Nullable, so Population can be Nothing to mean that no count is present. Callers must
        ''' check HasValue before reading Value, or Value throws InvalidOperationException.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Population As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _StatusColourCode As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Source As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Id As Integer
        
        ''' <summary>
        ''' Reference to the related Species entity; it stays Nothing unless assigned or loaded.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Species As Species
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Population is left out because it is nullable, so new instances start with Population
        ''' Nothing. For example, CreateSpeciesPopulation(12, 2015, 99) gives SpeciesId 12,
        ''' PopulationYear 2015 and Id 99.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Shared Function CreateSpeciesPopulation(ByVal speciesId As Integer, ByVal populationYear As Integer, ByVal ID As Integer) As SpeciesPopulation
            Dim newSpeciesPopulation As SpeciesPopulation = New SpeciesPopulation()
            newSpeciesPopulation.SpeciesId = speciesId
            newSpeciesPopulation.PopulationYear = populationYear
            newSpeciesPopulation.Id = ID
            Return newSpeciesPopulation
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesId")>  _
        Public Property SpeciesId() As Integer
            Get
                Return Me._SpeciesId
            End Get
            Set
                Me._SpeciesId = value
                Me.OnPropertyChanged("SpeciesId")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesName")>  _
        Public Property SpeciesName() As String
            Get
                Return Me._SpeciesName
            End Get
            Set
                Me._SpeciesName = value
                Me.OnPropertyChanged("SpeciesName")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("COSEWICStatus")>  _
        Public Property COSEWICStatus() As String
            Get
                Return Me._COSEWICStatus
            End Get
            Set
                Me._COSEWICStatus = value
                Me.OnPropertyChanged("COSEWICStatus")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("PopulationYear")>  _
        Public Property PopulationYear() As Integer
            Get
                Return Me._PopulationYear
            End Get
            Set
                Me._PopulationYear = value
                Me.OnPropertyChanged("PopulationYear")
            End Set
        End Property
        
        ''' <summary>
        ''' VB arithmetic lifts over Nullable, so when Population is Nothing, Population + 5 is also
        ''' Nothing rather than 5. Code that sums populations has to handle Nothing explicitly.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Population")>  _
        Public Property Population() As Global.System.Nullable(Of Integer)
            Get
                Return Me._Population
            End Get
            Set
                Me._Population = value
                Me.OnPropertyChanged("Population")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StatusColourCode")>  _
        Public Property StatusColourCode() As String
            Get
                Return Me._StatusColourCode
            End Get
            Set
                Me._StatusColourCode = value
                Me.OnPropertyChanged("StatusColourCode")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Source")>  _
        Public Property Source() As String
            Get
                Return Me._Source
            End Get
            Set
                Me._Source = value
                Me.OnPropertyChanged("Source")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Id")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning this reference does not update SpeciesId; the two stay independent, as HerdId
        ''' and SpeciesHerd do in SpeciesHerdPopulation.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Species")>  _
        Public Property Species() As Species
            Get
                Return Me._Species
            End Get
            Set
                Me._Species = value
                Me.OnPropertyChanged("Species")
            End Set
        End Property
        
        ''' <summary>
        ''' Same guarded raise as in the other entities: the event arguments are allocated only when
        ''' a handler exists.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Single-entity query for Status with no navigation members, because Status declares no
    ''' references.
    ''' </summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("StatusSingle")>  _
    Public Class StatusSingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of Status)
        
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
    End Class
    
    ''' <summary>
    ''' Here the entity set and the type share the name "Status", so the set name is not a plural of
    ''' the type name as it is for the other entities.
    ''' </summary>
    <Global.Microsoft.OData.Client.KeyAttribute("Id"),  _
     Global.Microsoft.OData.Client.EntitySetAttribute("Status"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Status")>  _
    Public Class Status
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _GroupId As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _GroupName As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _StatusId As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _StatusName As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _StatusColourCode As String
        
        ''' <summary>
        ''' Nullable ordering value. In VB, comparing Nothing with a number gives Nothing, which an
        ''' If treats as False, so sorting code must place entries with no SortOrder on purpose.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SortOrder As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Id As Integer
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' GroupId, StatusId and Id are all required Integers, while the names, the colour code and
        ''' SortOrder start as Nothing. For example, CreateStatus(1, 4, 20) gives GroupId 1,
        ''' StatusId 4 and Id 20.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Shared Function CreateStatus(ByVal groupId As Integer, ByVal statusId As Integer, ByVal ID As Integer) As Status
            Dim newStatus As Status = New Status()
            newStatus.GroupId = groupId
            newStatus.StatusId = statusId
            newStatus.Id = ID
            Return newStatus
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("GroupId")>  _
        Public Property GroupId() As Integer
            Get
                Return Me._GroupId
            End Get
            Set
                Me._GroupId = value
                Me.OnPropertyChanged("GroupId")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("GroupName")>  _
        Public Property GroupName() As String
            Get
                Return Me._GroupName
            End Get
            Set
                Me._GroupName = value
                Me.OnPropertyChanged("GroupName")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StatusId")>  _
        Public Property StatusId() As Integer
            Get
                Return Me._StatusId
            End Get
            Set
                Me._StatusId = value
                Me.OnPropertyChanged("StatusId")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StatusName")>  _
        Public Property StatusName() As String
            Get
                Return Me._StatusName
            End Get
            Set
                Me._StatusName = value
                Me.OnPropertyChanged("StatusName")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StatusColourCode")>  _
        Public Property StatusColourCode() As String
            Get
                Return Me._StatusColourCode
            End Get
            Set
                Me._StatusColourCode = value
                Me.OnPropertyChanged("StatusColourCode")
            End Set
        End Property
        
        ''' <summary>
        ''' The property can be set back to Nothing, and doing so also raises PropertyChanged with
        ''' "SortOrder".
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SortOrder")>  _
        Public Property SortOrder() As Global.System.Nullable(Of Integer)
            Get
                Return Me._SortOrder
            End Get
            Set
                Me._SortOrder = value
                Me.OnPropertyChanged("SortOrder")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the key named in KeyAttribute, so StatusId is not what identifies the entity to
        ''' the client.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Id")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        
        ''' <summary>
        ''' Same guarded notification as in the other entity classes; it is overridable, so a
        ''' subclass can intercept every Status property change.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
End Namespace
