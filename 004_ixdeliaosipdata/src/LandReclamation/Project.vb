' Defines client-side entity classes for an OData (WCF Data Services) feed: Project,
' ReclamationValueType and ReclamationValue. Each scalar and navigation property is backed by a
' private field. Each setter stores the new value first and then calls OnPropertyChanged with the
' property's own name, so a DataServiceCollection or binding that listens through
' INotifyPropertyChanged sees the updated value. Class attributes name the entity set and the key
' properties, and map two properties of each class onto the Atom entry title and summary. Project
' and ReclamationValueType each hold a collection of ReclamationValue, and each ReclamationValue
' holds references back to one Project and one ReclamationValueType, alongside the integer keys
' that form its composite key.
Option Strict Off
#Disable Warning

Imports System
Imports System.Data.Services.Client
Imports System.Data.Services.Common
Imports System.ComponentModel


Namespace LandReclamation
'''<summary>
'''There are no comments for Project in the schema.
'''</summary>
<EntitySetAttribute("Projects"),  _
 EntityPropertyMappingAttribute("ProjectName", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, true),  _
 EntityPropertyMappingAttribute("CompanyName", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, true),  _
 DataServiceKeyAttribute("Key")>  _
Public Class Project
    Implements Global.System.ComponentModel.INotifyPropertyChanged
    
    '''<summary>
    '''Create a new Project object.
    '''</summary>
    '''<param name="key">Initial value of Key.</param>
    '''<param name="projectName">Initial value of ProjectName.</param>
    '''<param name="projectShortName">Initial value of ProjectShortName.</param>
    '''<param name="projectHistoricalName">Initial value of ProjectHistoricalName.</param>
    '''<param name="companyName">Initial value of CompanyName.</param>
    '''<param name="facilityName">Initial value of FacilityName.</param>
    '''<param name="dataStartYear">Initial value of DataStartYear.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateProject(key As Integer, projectName As String, projectShortName As String, projectHistoricalName As String, companyName As String, facilityName As String, dataStartYear As Integer) As Project
        ' The factory fills every scalar property through its setter, so each assignment passes
        ' through OnPropertyChanged. On a fresh object no handler is attached yet, so no event is
        ' raised. The collection properties are not parameters and keep the empty collections
        ' created by their field initializers.
        Dim project As Project = New Project()
        project.Key = key
        project.ProjectName = projectName
        project.ProjectShortName = projectShortName
        project.ProjectHistoricalName = projectHistoricalName
        project.CompanyName = companyName
        project.FacilityName = facilityName
        project.DataStartYear = dataStartYear
        Return project
    End Function
    
    '''<summary>
    '''There are no comments for Key in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Key() As Integer
        Get
            Return Me._Key
        End Get
        Set
            ' The field is written before the event is raised, so a handler that reads Key during
            ' the event gets the new value. There is no equality check, so assigning the current
            ' value again still raises PropertyChanged.
            Me._Key = value
            Me.OnPropertyChanged("Key")
        End Set
    End Property
    ''' <summary>
    ''' Key is the single entity key named by DataServiceKeyAttribute("Key"), so a context
    ''' identifies a Project by this value. Changing it on an attached entity changes which entity
    ''' the client believes it refers to.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Key As Integer
    
    '''<summary>
    '''There are no comments for ProjectName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ProjectName() As String
        Get
            ' ProjectName is mapped to the Atom entry title as plain text with keepInContent set
            ' to true. The value therefore appears both in the title and among the entry's
            ' properties.
            Return Me._ProjectName
        End Get
        Set
            Me._ProjectName = value
            ' The string passed here must match the property name exactly, because listeners look
            ' the changed property up by this name.
            Me.OnPropertyChanged("ProjectName")
        End Set
    End Property
    ''' <summary>
    ''' Stays Nothing until CreateProject or the setter assigns a value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ProjectName As String
    
    '''<summary>
    '''There are no comments for ProjectShortName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ProjectShortName() As String
        Get
            Return Me._ProjectShortName
        End Get
        Set
            Me._ProjectShortName = value
            Me.OnPropertyChanged("ProjectShortName")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ProjectShortName As String
    
    '''<summary>
    '''There are no comments for ProjectHistoricalName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ProjectHistoricalName() As String
        Get
            Return Me._ProjectHistoricalName
        End Get
        Set
            Me._ProjectHistoricalName = value
            Me.OnPropertyChanged("ProjectHistoricalName")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ProjectHistoricalName As String
    
    '''<summary>
    '''There are no comments for CompanyName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property CompanyName() As String
        Get
            Return Me._CompanyName
        End Get
        Set
            ' CompanyName is mapped to the Atom entry summary as plain text. keepInContent is
            ' true, so the value is also kept in the property content.
            Me._CompanyName = value
            Me.OnPropertyChanged("CompanyName")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CompanyName As String
    
    '''<summary>
    '''There are no comments for FacilityName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property FacilityName() As String
        Get
            Return Me._FacilityName
        End Get
        Set
            Me._FacilityName = value
            Me.OnPropertyChanged("FacilityName")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _FacilityName As String
    
    '''<summary>
    '''There are no comments for DataStartYear in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property DataStartYear() As Integer
        Get
            Return Me._DataStartYear
        End Get
        Set
            ' DataStartYear is a non-nullable Integer, so an object built with New rather than
            ' CreateProject reports 0 here until it is set.
            Me._DataStartYear = value
            Me.OnPropertyChanged("DataStartYear")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _DataStartYear As Integer
    
    '''<summary>
    '''There are no comments for ReclamationValues in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReclamationValues() As Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationValue)
        Get
            Return Me._ReclamationValues
        End Get
        Set
            ' Replacing the whole collection raises PropertyChanged("ReclamationValues"). Adding
            ' or removing items inside the existing collection does not pass through this setter.
            Me._ReclamationValues = value
            Me.OnPropertyChanged("ReclamationValues")
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty collection with no context (Nothing) and TrackingMode.None, so adds and
    ''' removes are not reported to any DataServiceContext. The getter returns a non-Nothing value
    ''' unless a caller assigns Nothing through the setter.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReclamationValues As Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationValue) = New Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationValue)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    '''<summary>
    '''There are no comments for ReclamationSummaries in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReclamationSummaries() As Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationSummary)
        Get
            Return Me._ReclamationSummaries
        End Get
        Set
            ' Like ReclamationValues, this raises a notification only when the collection instance
            ' itself is swapped.
            Me._ReclamationSummaries = value
            Me.OnPropertyChanged("ReclamationSummaries")
        End Set
    End Property
    ''' <summary>
    ''' Same untracked, context-free initial collection as ReclamationValues, here for
    ''' ReclamationSummary items.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReclamationSummaries As Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationSummary) = New Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationSummary)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    '''<summary>
    '''There are no comments for HistoricalReclamationSummaries in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property HistoricalReclamationSummaries() As Global.System.Data.Services.Client.DataServiceCollection(Of HistoricalReclamationSummary)
        Get
            Return Me._HistoricalReclamationSummaries
        End Get
        Set
            Me._HistoricalReclamationSummaries = value
            Me.OnPropertyChanged("HistoricalReclamationSummaries")
        End Set
    End Property
    ''' <summary>
    ''' An empty, untracked collection of HistoricalReclamationSummary items, created when the
    ''' Project is constructed.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _HistoricalReclamationSummaries As Global.System.Data.Services.Client.DataServiceCollection(Of HistoricalReclamationSummary) = New Global.System.Data.Services.Client.DataServiceCollection(Of HistoricalReclamationSummary)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    '''<summary>
    '''There are no comments for ProjectGroupings in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ProjectGroupings() As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectGrouping)
        Get
            Return Me._ProjectGroupings
        End Get
        Set
            Me._ProjectGroupings = value
            Me.OnPropertyChanged("ProjectGroupings")
        End Set
    End Property
    ''' <summary>
    ''' An empty, untracked collection of ProjectGrouping items. As with the other navigation
    ''' collections, loading related entities into it is left to the caller or the data service
    ''' client.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ProjectGroupings As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectGrouping) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectGrouping)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    ''' <summary>
    ''' Declaring this event makes Visual Basic supply a hidden delegate field named
    ''' PropertyChangedEvent, which OnPropertyChanged tests before raising.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged([property] As String)
        ' PropertyChangedEvent is Nothing while no handler is attached. RaiseEvent would already
        ' do nothing in that case, so the check mainly avoids allocating PropertyChangedEventArgs
        ' on every set.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' Sender is this entity, and the argument carries the property name supplied by the
            ' setter. The method is Overridable, so a subclass can intercept every property change
            ' from one place.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

'''<summary>
'''There are no comments for ReclamationValueType in the schema.
'''</summary>
<EntitySetAttribute("ReclamationValueTypes"),  _
 EntityPropertyMappingAttribute("Name", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, true),  _
 EntityPropertyMappingAttribute("Description", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, true),  _
 DataServiceKeyAttribute("TypeKey")>  _
Public Class ReclamationValueType
    Implements Global.System.ComponentModel.INotifyPropertyChanged
    
    '''<summary>
    '''Create a new ReclamationValueType object.
    '''</summary>
    '''<param name="typeKey">Initial value of TypeKey.</param>
    '''<param name="name">Initial value of Name.</param>
    '''<param name="description">Initial value of Description.</param>
    '''<param name="shortName">Initial value of ShortName.</param>
    '''<param name="unit">Initial value of Unit.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateReclamationValueType(typeKey As Integer, name As String, description As String, shortName As String, unit As String) As ReclamationValueType
        ' Every scalar property except Historical is set here, so Historical starts as Nothing and
        ' ReclamationValues as an empty untracked collection.
        Dim reclamationValueType As ReclamationValueType = New ReclamationValueType()
        reclamationValueType.TypeKey = typeKey
        reclamationValueType.Name = name
        reclamationValueType.Description = description
        reclamationValueType.ShortName = shortName
        reclamationValueType.Unit = unit
        Return reclamationValueType
    End Function
    
    '''<summary>
    '''There are no comments for TypeKey in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TypeKey() As Integer
        Get
            Return Me._TypeKey
        End Get
        Set
            ' TypeKey is the entity key of ReclamationValueType. ReclamationValue also carries a
            ' TypeKey as one part of its own composite key.
            Me._TypeKey = value
            Me.OnPropertyChanged("TypeKey")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TypeKey As Integer
    
    '''<summary>
    '''There are no comments for Name in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            ' Name is mapped to the Atom entry title and is also kept in the property content.
            Me._Name = value
            Me.OnPropertyChanged("Name")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As String
    
    '''<summary>
    '''There are no comments for Description in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set
            ' Description is mapped to the Atom entry summary as plain text and is also kept in
            ' the property content.
            Me._Description = value
            Me.OnPropertyChanged("Description")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Description As String
    
    '''<summary>
    '''There are no comments for ShortName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ShortName() As String
        Get
            Return Me._ShortName
        End Get
        Set
            ' ShortName and Unit are plain strings that stay Nothing until assigned.
            Me._ShortName = value
            Me.OnPropertyChanged("ShortName")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ShortName As String
    
    '''<summary>
    '''There are no comments for Unit in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Unit() As String
        Get
            Return Me._Unit
        End Get
        Set
            Me._Unit = value
            Me.OnPropertyChanged("Unit")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Unit As String
    
    '''<summary>
    '''There are no comments for Historical in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Historical() As Global.System.Nullable(Of Boolean)
        Get
            ' Historical is Nullable(Of Boolean), so it has three states. Nothing (never set or
            ' sent as null) is distinct from False, and code that reads .Value without checking
            ' HasValue throws when it is Nothing.
            Return Me._Historical
        End Get
        Set
            ' Assigning Nothing is allowed and raises PropertyChanged("Historical") like any other
            ' value.
            Me._Historical = value
            Me.OnPropertyChanged("Historical")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Historical As Global.System.Nullable(Of Boolean)
    
    '''<summary>
    '''There are no comments for ReclamationValues in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReclamationValues() As Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationValue)
        Get
            Return Me._ReclamationValues
        End Get
        Set
            ' Swapping the collection instance raises PropertyChanged. Items added to the existing
            ' collection do not.
            Me._ReclamationValues = value
            Me.OnPropertyChanged("ReclamationValues")
        End Set
    End Property
    ''' <summary>
    ''' An empty collection with no context and TrackingMode.None, created when the object is
    ''' constructed.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReclamationValues As Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationValue) = New Global.System.Data.Services.Client.DataServiceCollection(Of ReclamationValue)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Same pattern as Project.OnPropertyChanged: the event is raised only when a handler is
    ''' attached, with this entity as sender.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged([property] As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

'''<summary>
'''There are no comments for ReclamationValue in the schema.
'''</summary>
<EntitySetAttribute("ReclamationValues"),  _
 EntityPropertyMappingAttribute("ReportYear", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, true),  _
 EntityPropertyMappingAttribute("Value", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, true),  _
 DataServiceKeyAttribute(New String() {"TypeKey", "ProjectKey", "ReportYear"})>  _
Public Class ReclamationValue
    Implements Global.System.ComponentModel.INotifyPropertyChanged
    
    '''<summary>
    '''Create a new ReclamationValue object.
    '''</summary>
    '''<param name="reportYear">Initial value of ReportYear.</param>
    '''<param name="typeKey">Initial value of TypeKey.</param>
    '''<param name="projectKey">Initial value of ProjectKey.</param>
    '''<param name="value">Initial value of Value.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateReclamationValue(reportYear As Integer, typeKey As Integer, projectKey As Integer, value As Decimal) As ReclamationValue
        ' The parameter order (reportYear, typeKey, projectKey) differs from the key order
        ' declared on the class (TypeKey, ProjectKey, ReportYear). Callers must match arguments by
        ' name or position carefully. The Project and ReclamationValueType references stay
        ' Nothing.
        Dim reclamationValue As ReclamationValue = New ReclamationValue()
        reclamationValue.ReportYear = reportYear
        reclamationValue.TypeKey = typeKey
        reclamationValue.ProjectKey = projectKey
        reclamationValue.Value = value
        Return reclamationValue
    End Function
    
    '''<summary>
    '''There are no comments for ReportYear in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReportYear() As Integer
        Get
            Return Me._ReportYear
        End Get
        Set
            ' ReportYear is the third part of the composite key and is also mapped to the Atom
            ' entry title as plain text. For example, two values with equal TypeKey and ProjectKey
            ' but different ReportYear are separate entities, while an identical triple refers to
            ' the same entity.
            Me._ReportYear = value
            Me.OnPropertyChanged("ReportYear")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReportYear As Integer
    
    '''<summary>
    '''There are no comments for TypeKey in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TypeKey() As Integer
        Get
            Return Me._TypeKey
        End Get
        Set
            ' TypeKey is the first part of this class's composite key. Changing it on an attached
            ' entity changes the identity the client associates with it.
            Me._TypeKey = value
            Me.OnPropertyChanged("TypeKey")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TypeKey As Integer
    
    '''<summary>
    '''There are no comments for ProjectKey in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ProjectKey() As Integer
        Get
            Return Me._ProjectKey
        End Get
        Set
            ' ProjectKey is the second part of the composite key. It is stored independently of
            ' the Project reference below.
            Me._ProjectKey = value
            Me.OnPropertyChanged("ProjectKey")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ProjectKey As Integer
    
    '''<summary>
    '''There are no comments for Value in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Value() As Decimal
        Get
            Return Me._Value
        End Get
        Set
            ' Value is a Decimal, so it keeps exact decimal digits rather than binary
            ' floating-point ones. It is mapped to the Atom entry summary as plain text and also
            ' kept in the property content.
            Me._Value = value
            Me.OnPropertyChanged("Value")
        End Set
    End Property
    ''' <summary>
    ''' Defaults to 0 for an object built with New instead of CreateReclamationValue.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Value As Decimal
    
    '''<summary>
    '''There are no comments for Project in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Project() As Project
        Get
            Return Me._Project
        End Get
        Set
            ' Assigning Project leaves ProjectKey untouched, and setting ProjectKey does not
            ' change this reference. The two are set independently of each other.
            Me._Project = value
            Me.OnPropertyChanged("Project")
        End Set
    End Property
    ''' <summary>
    ''' Nothing until a related Project is assigned or loaded.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Project As Project
    
    '''<summary>
    '''There are no comments for ReclamationValueType in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReclamationValueType() As ReclamationValueType
        Get
            Return Me._ReclamationValueType
        End Get
        Set
            ' Like Project, this reference and TypeKey are set independently; assigning one does
            ' not update the other.
            Me._ReclamationValueType = value
            Me.OnPropertyChanged("ReclamationValueType")
        End Set
    End Property
    ''' <summary>
    ''' Nothing until a related ReclamationValueType is assigned or loaded.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReclamationValueType As ReclamationValueType
    
    ''' <summary>
    ''' Visual Basic backs this event with the hidden PropertyChangedEvent field that
    ''' OnPropertyChanged tests.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged([property] As String)
        ' The event is skipped while no handler is attached. Otherwise it is raised with the name
        ' passed by the setter, which must equal the property name for listeners to match it.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

End Namespace
