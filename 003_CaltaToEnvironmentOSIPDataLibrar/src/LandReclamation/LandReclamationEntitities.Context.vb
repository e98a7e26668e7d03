' Defines a client context for an OData service exposing eight reclamation-related entity sets,
' and the Project entity it returns. A caller builds LandReclamationEntities from the service root
' URI and reads a query property. That property creates its DataServiceQuery on first use and
' returns the same cached object afterwards. The AddTo methods register new entities with the base
' context's change tracker under the matching set name, and nothing reaches the service until
' SaveChanges runs. Project holds scalar columns plus four related-entity collections that start
' empty and never become Nothing. Option Strict Off lets this file use late binding and implicit
' narrowing conversions.
Option Strict Off
Imports System
Imports System.Data.Services.Client
Imports System.Data.Services.Common

Namespace LandReclamation
    
    ''' <summary>
    ''' Client context with one lazily built query per entity set. The set-name strings passed to
    ''' CreateQuery and AddObject become path segments under the service root, so each must match
    ''' the service's entity-set name exactly. A mismatch is not caught here; it only fails when a
    ''' request is sent.
    ''' </summary>
    <System.SerializableAttribute()>  _
    Public Class LandReclamationEntities
        Inherits System.Data.Services.Client.DataServiceContext
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            ' The base context keeps this root; every query URI and every pending insert from this
            ' instance is resolved relative to it.
            MyBase.New(serviceRoot)
        End Sub
        
        ''' <summary>
        ''' Each cached-query field stays Nothing until its property is first read, then holds that
        ''' query for the life of the context.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Projects As System.Data.Services.Client.DataServiceQuery(Of Project)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReclamationValueTypes As System.Data.Services.Client.DataServiceQuery(Of ReclamationValueType)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReclamationValues As System.Data.Services.Client.DataServiceQuery(Of ReclamationValue)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReclamationSummaries As System.Data.Services.Client.DataServiceQuery(Of ReclamationSummary)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _HistoricalReclamationSummaries As System.Data.Services.Client.DataServiceQuery(Of HistoricalReclamationSummary)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CumulativeSecurityFundContributions As System.Data.Services.Client.DataServiceQuery(Of CumulativeSecurityFundContribution)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroupings As System.Data.Services.Client.DataServiceQuery(Of ProjectGrouping)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroups As System.Data.Services.Client.DataServiceQuery(Of ProjectGroup)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Projects() As System.Data.Services.Client.DataServiceQuery(Of Project)
            Get
                ' First read builds the query and later reads reuse it. Building it sends no
                ' request; the service is contacted only when the query is enumerated or executed.
                If (Me._Projects Is Nothing) Then
                    ' The resulting request path is the service root followed by /Projects;
                    ' filters composed with LINQ on the returned query add URI options to that
                    ' path.
                    Me._Projects = MyBase.CreateQuery(Of Project)("Projects")
                End If
                Return Me._Projects
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property ReclamationValueTypes() As System.Data.Services.Client.DataServiceQuery(Of ReclamationValueType)
            Get
                ' Same lazy pattern as Projects, keyed by the ReclamationValueTypes set name.
                If (Me._ReclamationValueTypes Is Nothing) Then
                    Me._ReclamationValueTypes = MyBase.CreateQuery(Of ReclamationValueType)("ReclamationValueTypes")
                End If
                Return Me._ReclamationValueTypes
            End Get
        End Property
        
        ''' <summary>
        ''' Queries every ReclamationValue on the service, not only those of one project.
        ''' Project.ReclamationValues, by contrast, holds just the related items the client has
        ''' loaded.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property ReclamationValues() As System.Data.Services.Client.DataServiceQuery(Of ReclamationValue)
            Get
                ' Creation happens once, so replacing the set name here affects every later read
                ' of this property on this context.
                If (Me._ReclamationValues Is Nothing) Then
                    Me._ReclamationValues = MyBase.CreateQuery(Of ReclamationValue)("ReclamationValues")
                End If
                Return Me._ReclamationValues
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property ReclamationSummaries() As System.Data.Services.Client.DataServiceQuery(Of ReclamationSummary)
            Get
                ' Lazy creation as above; the set name string is the only thing distinguishing
                ' this query from the others.
                If (Me._ReclamationSummaries Is Nothing) Then
                    Me._ReclamationSummaries = MyBase.CreateQuery(Of ReclamationSummary)("ReclamationSummaries")
                End If
                Return Me._ReclamationSummaries
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property HistoricalReclamationSummaries() As System.Data.Services.Client.DataServiceQuery(Of HistoricalReclamationSummary)
            Get
                ' Built on first access and cached; the same instance is shared by all callers of
                ' this context.
                If (Me._HistoricalReclamationSummaries Is Nothing) Then
                    Me._HistoricalReclamationSummaries = MyBase.CreateQuery(Of HistoricalReclamationSummary)("HistoricalReclamationSummaries")
                End If
                Return Me._HistoricalReclamationSummaries
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property CumulativeSecurityFundContributions() As System.Data.Services.Client.DataServiceQuery(Of CumulativeSecurityFundContribution)
            Get
                ' Same lazy-and-cache rule; until this property is read the field remains Nothing.
                If (Me._CumulativeSecurityFundContributions Is Nothing) Then
                    Me._CumulativeSecurityFundContributions = MyBase.CreateQuery(Of CumulativeSecurityFundContribution)("CumulativeSecurityFundContributions")
                End If
                Return Me._CumulativeSecurityFundContributions
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property ProjectGroupings() As System.Data.Services.Client.DataServiceQuery(Of ProjectGrouping)
            Get
                ' Cached on first read like the other sets, under the ProjectGroupings name.
                If (Me._ProjectGroupings Is Nothing) Then
                    Me._ProjectGroupings = MyBase.CreateQuery(Of ProjectGrouping)("ProjectGroupings")
                End If
                Return Me._ProjectGroupings
            End Get
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property ProjectGroups() As System.Data.Services.Client.DataServiceQuery(Of ProjectGroup)
            Get
                ' Last of the eight cached queries, built on first access under the ProjectGroups
                ' name.
                If (Me._ProjectGroups Is Nothing) Then
                    Me._ProjectGroups = MyBase.CreateQuery(Of ProjectGroup)("ProjectGroups")
                End If
                Return Me._ProjectGroups
            End Get
        End Property
        
        ''' <summary>
        ''' Registration only: the entity is tracked as Added and is posted to the Projects set on
        ''' the next SaveChanges.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToProjects(ByVal project As Project)
            ' The base context throws if this same instance is already tracked, so adding one
            ' object twice fails rather than creating two inserts.
            MyBase.AddObject("Projects", project)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToReclamationValueTypes(ByVal reclamationValueType As ReclamationValueType)
            ' Queues the entity as an insert into ReclamationValueTypes; nothing is sent until
            ' SaveChanges.
            MyBase.AddObject("ReclamationValueTypes", reclamationValueType)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToReclamationValues(ByVal reclamationValue As ReclamationValue)
            ' Tracks the entity for insertion. Adding it here does not place it in any Project's
            ' ReclamationValues collection; link tracking is separate.
            MyBase.AddObject("ReclamationValues", reclamationValue)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToReclamationSummaries(ByVal reclamationSummary As ReclamationSummary)
            ' Queues an insert into ReclamationSummaries under the same rules as AddToProjects.
            MyBase.AddObject("ReclamationSummaries", reclamationSummary)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToHistoricalReclamationSummaries(ByVal historicalReclamationSummary As HistoricalReclamationSummary)
            ' Queues an insert into HistoricalReclamationSummaries on the next SaveChanges.
            MyBase.AddObject("HistoricalReclamationSummaries", historicalReclamationSummary)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToCumulativeSecurityFundContributions(ByVal cumulativeSecurityFundContribution As CumulativeSecurityFundContribution)
            ' Queues an insert into CumulativeSecurityFundContributions on the next SaveChanges.
            MyBase.AddObject("CumulativeSecurityFundContributions", cumulativeSecurityFundContribution)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToProjectGroupings(ByVal projectGrouping As ProjectGrouping)
            ' Queues an insert into ProjectGroupings; the grouping is not added to a Project's
            ' collection by this call.
            MyBase.AddObject("ProjectGroupings", projectGrouping)
        End Sub
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToProjectGroups(ByVal projectGroup As ProjectGroup)
            ' Queues an insert into ProjectGroups on the next SaveChanges.
            MyBase.AddObject("ProjectGroups", projectGroup)
        End Sub
    End Class
    
    ''' <summary>
    ''' Project entity. The key attribute names the Key property as its identity, which the client
    ''' uses to build the entity's URI and to match responses to tracked objects. Renaming Key
    ''' without changing the attribute string breaks that link.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
    Public Class Project
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectShortName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectHistoricalName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CompanyName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FacilityName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DataStartYear As Integer
        
        ''' <summary>
        ''' Related-entity collections are created up front so reads never yield Nothing. They stay
        ''' empty until related items are loaded from the service or added by the caller.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReclamationValues As Global.System.Collections.ObjectModel.Collection(Of ReclamationValue) = New Global.System.Collections.ObjectModel.Collection(Of ReclamationValue)()
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReclamationSummaries As Global.System.Collections.ObjectModel.Collection(Of ReclamationSummary) = New Global.System.Collections.ObjectModel.Collection(Of ReclamationSummary)()
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _HistoricalReclamationSummaries As Global.System.Collections.ObjectModel.Collection(Of HistoricalReclamationSummary) = New Global.System.Collections.ObjectModel.Collection(Of HistoricalReclamationSummary)()
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroupings As Global.System.Collections.ObjectModel.Collection(Of ProjectGrouping) = New Global.System.Collections.ObjectModel.Collection(Of ProjectGrouping)()
        
        ''' <summary>
        ''' Fills all seven scalar columns in one call and leaves the four collections empty. The
        ''' object is not tracked; pass it to AddToProjects before SaveChanges to insert it.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateProject(ByVal key As Integer, ByVal projectName As String, ByVal projectShortName As String, ByVal projectHistoricalName As String, ByVal companyName As String, ByVal facilityName As String, ByVal dataStartYear As Integer) As Project
            ' String arguments are stored as given, including Nothing; no validation or trimming
            ' takes place.
            Dim result As Project = New Project()
            ' Key goes through the public setter, so the identity the key attribute refers to is
            ' set before the object is returned.
            result.Key = key
            result.ProjectName = projectName
            result.ProjectShortName = projectShortName
            result.ProjectHistoricalName = projectHistoricalName
            result.CompanyName = companyName
            result.FacilityName = facilityName
            ' DataStartYear is a plain Integer with no range check, so any value, including zero
            ' or negative, is kept.
            result.DataStartYear = dataStartYear
            Return result
        End Function
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                ' Key is a non-nullable Integer, so a Project made with New and never assigned
                ' reports a key of 0.
                Return Me._Key
            End Get
            Set
                Me._Key = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectName() As String
            Get
                Return Me._ProjectName
            End Get
            Set
                Me._ProjectName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectShortName() As String
            Get
                Return Me._ProjectShortName
            End Get
            Set
                Me._ProjectShortName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectHistoricalName() As String
            Get
                Return Me._ProjectHistoricalName
            End Get
            Set
                Me._ProjectHistoricalName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CompanyName() As String
            Get
                Return Me._CompanyName
            End Get
            Set
                Me._CompanyName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property FacilityName() As String
            Get
                Return Me._FacilityName
            End Get
            Set
                Me._FacilityName = value
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DataStartYear() As Integer
            Get
                Return Me._DataStartYear
            End Get
            Set
                Me._DataStartYear = value
            End Set
        End Property
        
        ''' <summary>
        ''' Getter returns the live collection, so callers adding or removing items change this
        ''' Project's list directly.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReclamationValues() As Global.System.Collections.ObjectModel.Collection(Of ReclamationValue)
            Get
                Return Me._ReclamationValues
            End Get
            Set
                ' Nothing is ignored: assigning Nothing leaves the previous collection in place,
                ' which keeps the never-Nothing rule for readers.
                If (value IsNot Nothing) Then
                    ' A non-null assignment stores the caller's collection object itself, so later
                    ' changes through either reference are seen by both.
                    Me._ReclamationValues = value
                End If
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReclamationSummaries() As Global.System.Collections.ObjectModel.Collection(Of ReclamationSummary)
            Get
                Return Me._ReclamationSummaries
            End Get
            Set
                ' Same guard as ReclamationValues: Nothing is ignored and the current collection
                ' is kept.
                If (value IsNot Nothing) Then
                    Me._ReclamationSummaries = value
                End If
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property HistoricalReclamationSummaries() As Global.System.Collections.ObjectModel.Collection(Of HistoricalReclamationSummary)
            Get
                Return Me._HistoricalReclamationSummaries
            End Get
            Set
                ' Guarded like the other collection setters; only non-null values replace the
                ' stored list.
                If (value IsNot Nothing) Then
                    Me._HistoricalReclamationSummaries = value
                End If
            End Set
        End Property
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectGroupings() As Global.System.Collections.ObjectModel.Collection(Of ProjectGrouping)
            Get
                Return Me._ProjectGroupings
            End Get
            Set
                ' Rejects Nothing so ProjectGroupings can always be enumerated without a null
                ' check.
                If (value IsNot Nothing) Then
                    Me._ProjectGroupings = value
                End If
            End Set
        End Property
    End Class
    
End Namespace
