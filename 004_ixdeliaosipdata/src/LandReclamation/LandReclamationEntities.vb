Imports System.CodeDom.Compiler
Imports System.Data.Services.Client

Namespace LandReclamation
    Partial Public Class LandReclamationEntities
        Inherits DataServiceContext

        ''' <summary>
        ''' Initialize a new LandReclamationEntities object.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub New(ByVal serviceRoot As Uri)
            MyBase.New(serviceRoot)
            ' Both resolvers are set before OnContextCreated so that hook already sees the type
            ' mapping.
            Me.ResolveName = AddressOf ResolveNameFromType
            Me.ResolveType = AddressOf ResolveTypeFromName
            ' OnContextCreated is a partial method with an empty declaration. The call has no
            ' effect unless an implementing body is supplied.
            Me.OnContextCreated()
        End Sub

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Partial Private Sub OnContextCreated()
        End Sub

        ''' <summary>
        ''' Since the namespace configured for this service reference
        ''' in Visual Studio is different from the one indicated in the
        ''' server schema, use type-mappers to map between the two.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Function ResolveTypeFromName(ByVal typeName As String) As Type

            ' "LandReclamationModel" is 20 characters, so Substring(20) keeps the leading dot.
            ' Example: "LandReclamationModel.Project" becomes ".Project", then
            ' "ixdelia.osip.data.LandReclamation.Project". The 20 must track the prefix length.
            If typeName.StartsWith("LandReclamationModel", StringComparison.OrdinalIgnoreCase) Then
                ' Looks only in this assembly. False makes an unknown name return Nothing rather
                ' than throwing, so a server type without a matching client class gets no mapping.
                Return Me.GetType().Assembly.GetType(String.Concat(LandReclamationEntities.ROOTNAMESPACE + "LandReclamation", typeName.Substring(20)), False)
            End If

            ' Names without the model prefix get no client type.
            Return Nothing

        End Function

        ''' <summary>
        ''' Since the namespace configured for this service reference
        ''' in Visual Studio is different from the one indicated in the
        ''' server schema, use type-mappers to map between the two.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Function ResolveNameFromType(ByVal clientType As Type) As String

            ' Exact namespace match with case ignored. Types in nested namespaces are not mapped
            ' and return Nothing.
            If clientType.Namespace.Equals(LandReclamationEntities.ROOTNAMESPACE + "LandReclamation", StringComparison.OrdinalIgnoreCase) Then
                ' Inverse of ResolveTypeFromName: only the namespace is replaced, so client class
                ' names must equal the server type names.
                Return "LandReclamationModel." + clientType.Name
            End If

            Return Nothing

        End Function

        ''' <summary>
        ''' There are no comments for Projects in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property Projects() As DataServiceQuery(Of Project)
            Get
                ' Built on first read and cached, so later reads return the same instance. The set
                ' name must match the service exactly; a mismatch is not caught here and only
                ' shows when the query executes.
                If (Me._Projects Is Nothing) Then
                    Me._Projects = Me.CreateQuery(Of Project)("Projects")
                End If
                Return Me._Projects
            End Get
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Projects As DataServiceQuery(Of Project)

        ''' <summary>
        ''' There are no comments for ReclamationValueTypes in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property ReclamationValueTypes() As DataServiceQuery(Of ReclamationValueType)
            Get
                ' Cached like Projects, and the set name string must match the service in the same
                ' way.
                If (Me._ReclamationValueTypes Is Nothing) Then
                    Me._ReclamationValueTypes = Me.CreateQuery(Of ReclamationValueType)("ReclamationValueTypes")
                End If
                Return Me._ReclamationValueTypes
            End Get
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReclamationValueTypes As DataServiceQuery(Of ReclamationValueType)

        ''' <summary>
        ''' There are no comments for ReclamationValues in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property ReclamationValues() As DataServiceQuery(Of ReclamationValue)
            Get
                If (Me._ReclamationValues Is Nothing) Then
                    Me._ReclamationValues = Me.CreateQuery(Of ReclamationValue)("ReclamationValues")
                End If
                Return Me._ReclamationValues
            End Get
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReclamationValues As DataServiceQuery(Of ReclamationValue)

        ''' <summary>
        ''' There are no comments for ReclamationSummaries in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property ReclamationSummaries() As DataServiceQuery(Of ReclamationSummary)
            Get
                If (Me._ReclamationSummaries Is Nothing) Then
                    Me._ReclamationSummaries = Me.CreateQuery(Of ReclamationSummary)("ReclamationSummaries")
                End If
                Return Me._ReclamationSummaries
            End Get
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReclamationSummaries As DataServiceQuery(Of ReclamationSummary)

        ''' <summary>
        ''' There are no comments for HistoricalReclamationSummaries in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property HistoricalReclamationSummaries() As DataServiceQuery(Of HistoricalReclamationSummary)
            Get
                ' Cached on first read, like the other query properties. The set name must match
                ' the service.
                If (Me._HistoricalReclamationSummaries Is Nothing) Then
                    Me._HistoricalReclamationSummaries = Me.CreateQuery(Of HistoricalReclamationSummary)("HistoricalReclamationSummaries")
                End If
                Return Me._HistoricalReclamationSummaries
            End Get
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _HistoricalReclamationSummaries As DataServiceQuery(Of HistoricalReclamationSummary)

        ''' <summary>
        ''' There are no comments for CumulativeSecurityFundContributions in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property CumulativeSecurityFundContributions() As DataServiceQuery(Of CumulativeSecurityFundContribution)
            Get
                If (Me._CumulativeSecurityFundContributions Is Nothing) Then
                    Me._CumulativeSecurityFundContributions = Me.CreateQuery(Of CumulativeSecurityFundContribution)("CumulativeSecurityFundContributions")
                End If
                Return Me._CumulativeSecurityFundContributions
            End Get
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _CumulativeSecurityFundContributions As DataServiceQuery(Of CumulativeSecurityFundContribution)

        ''' <summary>
        ''' There are no comments for ProjectGroupings in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property ProjectGroupings() As DataServiceQuery(Of ProjectGrouping)
            Get
                If (Me._ProjectGroupings Is Nothing) Then
                    Me._ProjectGroupings = Me.CreateQuery(Of ProjectGrouping)("ProjectGroupings")
                End If
                Return Me._ProjectGroupings
            End Get
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ProjectGroupings As DataServiceQuery(Of ProjectGrouping)

        ''' <summary>
        ''' There are no comments for ProjectGroups in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public ReadOnly Property ProjectGroups() As DataServiceQuery(Of ProjectGroup)
            Get
                If (Me._ProjectGroups Is Nothing) Then
                    Me._ProjectGroups = Me.CreateQuery(Of ProjectGroup)("ProjectGroups")
                End If
                Return Me._ProjectGroups
            End Get
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ProjectGroups As DataServiceQuery(Of ProjectGroup)

        ''' <summary>
        ''' There are no comments for Projects in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToProjects(ByVal project As Project)
            ' Only marks the object as added in this context. Nothing reaches the service until
            ' SaveChanges, and the set name must be the one the Projects query uses.
            MyBase.AddObject("Projects", project)
        End Sub

        ''' <summary>
        ''' There are no comments for ReclamationValueTypes in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToReclamationValueTypes(ByVal reclamationValueType As ReclamationValueType)
            MyBase.AddObject("ReclamationValueTypes", reclamationValueType)
        End Sub

        ''' <summary>
        ''' There are no comments for ReclamationValues in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToReclamationValues(ByVal reclamationValue As ReclamationValue)
            MyBase.AddObject("ReclamationValues", reclamationValue)
        End Sub

        ''' <summary>
        ''' There are no comments for ReclamationSummaries in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToReclamationSummaries(ByVal reclamationSummary As ReclamationSummary)
            MyBase.AddObject("ReclamationSummaries", reclamationSummary)
        End Sub

        ''' <summary>
        ''' There are no comments for HistoricalReclamationSummaries in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToHistoricalReclamationSummaries(ByVal historicalReclamationSummary As HistoricalReclamationSummary)
            MyBase.AddObject("HistoricalReclamationSummaries", historicalReclamationSummary)
        End Sub

        ''' <summary>
        ''' There are no comments for CumulativeSecurityFundContributions in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToCumulativeSecurityFundContributions(ByVal cumulativeSecurityFundContribution As CumulativeSecurityFundContribution)
            MyBase.AddObject("CumulativeSecurityFundContributions", cumulativeSecurityFundContribution)
        End Sub

        ''' <summary>
        ''' There are no comments for ProjectGroupings in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToProjectGroupings(ByVal projectGrouping As ProjectGrouping)
            MyBase.AddObject("ProjectGroupings", projectGrouping)
        End Sub

        ''' <summary>
        ''' There are no comments for ProjectGroups in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Sub AddToProjectGroups(ByVal projectGroup As ProjectGroup)
            ' Same rule as the other AddTo methods: the set name must match ProjectGroups, and the
            ' object is only tracked until SaveChanges.
            MyBase.AddObject("ProjectGroups", projectGroup)
        End Sub

        ''' <summary>
        ''' Same cut as in EnforcementsEntities: "ixdelia.osip.data.LandReclamation" gives
        ''' "ixdelia.osip.data.". LastIndexOf keeps any earlier "LandReclamation" in a root
        ''' namespace. If the class moves to a namespace without that word, LastIndexOf returns -1,
        ''' Remove throws, and type initialization fails.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private Shared ROOTNAMESPACE As String = GetType(LandReclamationEntities).Namespace.Remove(GetType(LandReclamationEntities).Namespace.LastIndexOf("LandReclamation"))
    End Class
End Namespace
