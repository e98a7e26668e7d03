Imports System
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Services
Imports System.Data.Services.Client
Imports System.Data.Services.Common
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Xml.Linq
Imports System.Collections.Generic

Namespace OilSandsApi

    '''<summary>
    '''There are no comments for OilSands_Entities in the schema.
    '''</summary>
    Public Class OilSands_Entities
        Inherits Global.System.Data.Services.Client.DataServiceContext

        ''' <summary>
        ''' Everything from the last "OilSandsApi" onward is cut off, leaving the parent namespace
        ''' with its trailing dot. For example,
        ''' "CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi" becomes
        ''' "CaltaTo.Environment.OSIP.DataLibrary.Data.". If the namespace did not contain
        ''' "OilSandsApi", LastIndexOf would return -1, Remove would throw, and the class would fail
        ''' type initialization.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private Shared ROOTNAMESPACE As String = GetType(OilSands_Entities).Namespace.Remove(GetType(OilSands_Entities).Namespace.LastIndexOf("OilSandsApi"))

        '''<summary>
        '''Initialize a new OilSands_Entities object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            ' Requests use OData protocol V3 against the given service root.
            MyBase.New(serviceRoot, Global.System.Data.Services.Common.DataServiceProtocolVersion.V3)
            ' The name resolver is attached in the constructor, so it is in place before any query
            ' or save can run.
            Me.ResolveName = AddressOf Me.ResolveNameFromType
            ' No ResolveType: each entity is read as the type its query or navigation expects, since
            ' the yearly summaries (004's classes) carry 004's Project while Projects gives this one's.
        End Sub

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
            ' The prefix "OilSandsModel.Models" is 20 characters long, so Substring(20) keeps the
            ' dot that follows it. For example, "OilSandsModel.Models.Project" yields ".Project",
            ' which resolves to "CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi.Project".
            ' The literal 20 must change whenever the prefix changes.
            If (typeName.StartsWith("OilSandsModel.Models", Global.System.StringComparison.OrdinalIgnoreCase)) Then
                ' The prefix test ignores case, but this Assembly.GetType call is case-sensitive,
                ' so the rest of the server name must match the class name exactly. With
                ' throwOnError False, an unknown name returns Nothing instead of throwing. Only
                ' this assembly is searched.
                Return Me.GetType().Assembly.GetType(String.Concat(OilSands_Entities.ROOTNAMESPACE + "OilSandsApi", typeName.Substring(20)), False)
            Else
                ' A server type name without the prefix gets no local class.
                Return Nothing
            End If
        End Function

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
            ' Only types directly in the OilSandsApi namespace are named, and types in a nested or
            ' other namespace get Nothing. For example, Project becomes
            ' "OilSandsModel.Models.Project".
            If (clientType.Namespace.Equals(OilSands_Entities.ROOTNAMESPACE + "OilSandsApi", Global.System.StringComparison.OrdinalIgnoreCase)) Then
                Return "OilSandsModel.Models." + clientType.Name
            Else
                Return Nothing
            End If
        End Function

        '''<summary>
        '''There are no comments for Projects in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property Projects() As Global.System.Data.Services.Client.DataServiceQuery(Of Project)
            Get
                ' The query object is built once per context and then reused. It describes the
                ' request rather than holding results, so each enumeration sends a new request to
                ' the service.
                If (Me._Projects Is Nothing) Then
                    ' The string must match the entity set name on the service. The same holds for
                    ' every set below.
                    Me._Projects = MyBase.CreateQuery(Of Project)("Projects")
                End If
                Return Me._Projects
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Projects As Global.System.Data.Services.Client.DataServiceQuery(Of Project)

        '''<summary>
        '''There are no comments for ProjectDataLinks in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property ProjectDataLinks() As Global.System.Data.Services.Client.DataServiceQuery(Of ProjectDataLink)
            Get
                If (Me._ProjectDataLinks Is Nothing) Then
                    Me._ProjectDataLinks = MyBase.CreateQuery(Of ProjectDataLink)("ProjectDataLinks")
                End If
                Return Me._ProjectDataLinks
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ProjectDataLinks As Global.System.Data.Services.Client.DataServiceQuery(Of ProjectDataLink)

        '''<summary>
        '''There are no comments for Operators in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property Operators() As Global.System.Data.Services.Client.DataServiceQuery(Of [Operator])
            Get
                If (Me._Operators Is Nothing) Then
                    Me._Operators = MyBase.CreateQuery(Of [Operator])("Operators")
                End If
                Return Me._Operators
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Operators As Global.System.Data.Services.Client.DataServiceQuery(Of [Operator])

        '''<summary>
        '''There are no comments for Phases in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property Phases() As Global.System.Data.Services.Client.DataServiceQuery(Of Phase)
            Get
                If (Me._Phases Is Nothing) Then
                    Me._Phases = MyBase.CreateQuery(Of Phase)("Phases")
                End If
                Return Me._Phases
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Phases As Global.System.Data.Services.Client.DataServiceQuery(Of Phase)

        '''<summary>
        '''There are no comments for PhaseDataLinks in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property PhaseDataLinks() As Global.System.Data.Services.Client.DataServiceQuery(Of PhaseDataLink)
            Get
                If (Me._PhaseDataLinks Is Nothing) Then
                    Me._PhaseDataLinks = MyBase.CreateQuery(Of PhaseDataLink)("PhaseDataLinks")
                End If
                Return Me._PhaseDataLinks
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PhaseDataLinks As Global.System.Data.Services.Client.DataServiceQuery(Of PhaseDataLink)

        '''<summary>
        '''There are no comments for YearlySummaries in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property YearlySummaries() As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummary)
            Get
                If (Me._YearlySummaries Is Nothing) Then
                    Me._YearlySummaries = MyBase.CreateQuery(Of YearlySummary)("YearlySummaries")
                End If
                Return Me._YearlySummaries
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _YearlySummaries As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummary)

        '''<summary>
        '''There are no comments for YearlySummariesByProject in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property YearlySummariesByProject() As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummaryByProject)
            Get
                If (Me._YearlySummariesByProject Is Nothing) Then
                    Me._YearlySummariesByProject = MyBase.CreateQuery(Of YearlySummaryByProject)("YearlySummariesByProject")
                End If
                Return Me._YearlySummariesByProject
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _YearlySummariesByProject As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummaryByProject)

        '''<summary>
        '''There are no comments for YearlySummariesByIndustryType in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property YearlySummariesByIndustryType() As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummaryByIndustryType)
            Get
                If (Me._YearlySummariesByIndustryType Is Nothing) Then
                    Me._YearlySummariesByIndustryType = MyBase.CreateQuery(Of YearlySummaryByIndustryType)("YearlySummariesByIndustryType")
                End If
                Return Me._YearlySummariesByIndustryType
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _YearlySummariesByIndustryType As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummaryByIndustryType)

        '''<summary>
        '''There are no comments for YearlyTotalProduction in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property YearlyTotalProduction() As Global.System.Data.Services.Client.DataServiceQuery(Of YearlyTotalProduction)
            Get
                If (Me._YearlyTotalProduction Is Nothing) Then
                    ' This set name is singular, unlike the others, and must stay exactly
                    ' "YearlyTotalProduction".
                    Me._YearlyTotalProduction = MyBase.CreateQuery(Of YearlyTotalProduction)("YearlyTotalProduction")
                End If
                Return Me._YearlyTotalProduction
            End Get
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _YearlyTotalProduction As Global.System.Data.Services.Client.DataServiceQuery(Of YearlyTotalProduction)

        '''<summary>
        '''Adds the new Project to Projects.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToProjects(ByVal project As Project)
            ' AddObject only begins tracking the object as Added, and nothing reaches the service
            ' until SaveChanges is called. The context refuses an object it already tracks. The
            ' other AddTo methods behave the same way.
            MyBase.AddObject("Projects", project)
        End Sub

        '''<summary>
        '''Adds the new ProjectDataLink to ProjectDataLinks.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToProjectDataLinks(ByVal projectDataLink As ProjectDataLink)
            MyBase.AddObject("ProjectDataLinks", projectDataLink)
        End Sub

        '''<summary>
        '''Adds the new Operator to Operators.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToOperators(ByVal [operator] As [Operator])
            MyBase.AddObject("Operators", [operator])
        End Sub

        '''<summary>
        '''Adds the new Phase to Phases.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToPhases(ByVal phase As Phase)
            MyBase.AddObject("Phases", phase)
        End Sub

        '''<summary>
        '''Adds the new PhaseDataLink to PhaseDataLinks.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToPhaseDataLinks(ByVal phaseDataLink As PhaseDataLink)
            MyBase.AddObject("PhaseDataLinks", phaseDataLink)
        End Sub

        '''<summary>
        '''Adds the new YearlySummary to YearlySummaries.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToYearlySummaries(ByVal yearlySummary As YearlySummary)
            MyBase.AddObject("YearlySummaries", yearlySummary)
        End Sub

        '''<summary>
        '''Adds the new YearlySummaryByProject to YearlySummariesByProject.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToYearlySummariesByProject(ByVal yearlySummaryByProject As YearlySummaryByProject)
            MyBase.AddObject("YearlySummariesByProject", yearlySummaryByProject)
        End Sub

        '''<summary>
        '''Adds the new YearlySummaryByIndustryType to YearlySummariesByIndustryType.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToYearlySummariesByIndustryType(ByVal yearlySummaryByIndustryType As YearlySummaryByIndustryType)
            MyBase.AddObject("YearlySummariesByIndustryType", yearlySummaryByIndustryType)
        End Sub

        '''<summary>
        '''Adds the new YearlyTotalProduction to YearlyTotalProduction.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToYearlyTotalProduction(ByVal yearlyTotalProduction As YearlyTotalProduction)
            MyBase.AddObject("YearlyTotalProduction", yearlyTotalProduction)
        End Sub

    End Class

End Namespace
