' Gives a typed OData v4 client for the service described by the embedded schema, plus a
' path-based handle on one Species entity. SpeciesAtRiskPopulationDataset sets up its base context
' in this order: JSON format, an embedded CSDL schema that the nested GeneratedEdmModel parses
' once and shares, and two resolvers. The resolvers translate between the server's schema
' namespace and this assembly's ODataClientCode namespace. Its properties hand out one cached
' query per entity set, and its AddTo methods queue new entities under the matching set name.
' SpeciesSingle extends a single-entity path with navigation segments, builds each related query
' on first use and refuses when it is not composable.
Option Explicit On
Option Infer Off
Option Strict On
Imports Microsoft.OData.Client
Imports Microsoft.OData.Edm
Imports Microsoft.OData.Edm.Csdl

Namespace ODataClientCode
    
    '''<summary>
    '''There are no comments for CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.SpeciesAtRiskPopulationDataset in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesAtRiskPopulationDataset")>  _
    Public Class SpeciesAtRiskPopulationDataset
        Inherits Global.Microsoft.OData.Client.DataServiceContext
        
        ''' <summary>
        ''' This holds everything before the last "ODataClientCode" in this class's namespace. For
        ''' example, "CaltaTo.Environment.OSIP.DataLibrary.Data.ODataClientCode" gives
        ''' "CaltaTo.Environment.OSIP.DataLibrary.Data.", trailing dot included. If the namespace
        ''' lacks that text, LastIndexOf returns -1, Remove throws, and the type fails to
        ''' initialize.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private Shared ROOTNAMESPACE As Global.System.String = GetType(SpeciesAtRiskPopulationDataset).Namespace.Remove(GetType(SpeciesAtRiskPopulationDataset).Namespace.LastIndexOf("ODataClientCode"))
        
        '''<summary>
        '''Initialize a new SpeciesAtRiskPopulationDataset object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            ' Protocol V4 matches the Version 4.0 Edmx document embedded below. The service root
            ' is the base against which every entity set name and navigation path in this file is
            ' resolved.
            MyBase.New(serviceRoot, Global.Microsoft.OData.Client.ODataProtocolVersion.V4)
            ' ResolveName turns a client class into the server's type name, and ResolveType does
            ' the reverse for names read from responses. Both depend on ROOTNAMESPACE, so moving
            ' these classes to another namespace changes what they match.
            Me.ResolveName = AddressOf Me.ResolveNameFromType
            Me.ResolveType = AddressOf Me.ResolveTypeFromName
            ' The loader is a delegate, not a model, so the client pulls the shared parsed
            ' instance when it needs it. It is assigned before UseJson so the JSON format has the
            ' embedded schema available to consult.
            Me.Format.LoadServiceModel = AddressOf GeneratedEdmModel.GetInstance
            Me.Format.UseJson()
        End Sub
        
        ''' <summary>
        ''' This maps a server type name in the schema namespace onto the class of the same name in
        ''' this namespace. For example,
        ''' "CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.Species" becomes the Species
        ''' class here. A name with no matching class yields Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Protected Function ResolveTypeFromName(ByVal typeName As Global.System.String) As Global.System.Type
            ' DefaultResolveType swaps the server namespace prefix for the client one and looks
            ' the result up among this assembly's types. The second argument must stay equal to
            ' the Schema Namespace in Edmx, or no name will resolve.
            Dim resolvedType As Global.System.Type = Me.DefaultResolveType(typeName, "CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation", ROOTNAMESPACE & "ODataClientCode")
            ' Either branch gives the same result as DefaultResolveType: a found Type, or Nothing
            ' for a name outside the schema namespace or with no matching class.
            If (Not (resolvedType) Is Nothing) Then
                Return resolvedType
            End If
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Builds the server type name for a client class by prefixing the schema namespace to the
        ''' class's OriginalNameAttribute value, or to its plain class name when it has none. For
        ''' example, SpeciesSingle carries OriginalName "SpeciesSingle" and so yields the schema
        ''' namespace followed by ".SpeciesSingle". A class outside ROOTNAMESPACE &amp;
        ''' "ODataClientCode" gets Nothing, whatever attributes it carries.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As Global.System.String
            ' SingleOrDefault gives Nothing when the class has no OriginalNameAttribute and throws
            ' if the lookup finds more than one. The attribute is read before the namespace test,
            ' so it runs for every type passed in.
            Dim originalNameAttribute As Global.Microsoft.OData.Client.OriginalNameAttribute = CType(Global.System.Linq.Enumerable.SingleOrDefault(Global.Microsoft.OData.Client.Utility.GetCustomAttributes(clientType, GetType(Global.Microsoft.OData.Client.OriginalNameAttribute), true)),Global.Microsoft.OData.Client.OriginalNameAttribute)
            ' The comparison ignores case, so a namespace that differs only in letter case from
            ' ROOTNAMESPACE & "ODataClientCode" still counts as this client's namespace.
            If clientType.Namespace.Equals((ROOTNAMESPACE & "ODataClientCode"), Global.System.StringComparison.OrdinalIgnoreCase) Then
                If (Not (originalNameAttribute) Is Nothing) Then
                    ' The attribute's value takes precedence over the class name, so a client
                    ' class whose name differs from its server type still maps correctly.
                    Return ("CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation." & originalNameAttribute.OriginalName)
                End If
                ' With no attribute, the class name is used as it stands, so the class must be
                ' named exactly like its EntityType in Edmx.
                Return ("CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation." & clientType.Name)
            End If
            Return Nothing
        End Function
        
        '''<summary>
        '''There are no comments for Species in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property Species() As Global.Microsoft.OData.Client.DataServiceQuery(Of Species)
            Get
                ' The first read builds the query for the Species entity set and stores it. Every
                ' later read on this context returns that same object instead of building a new
                ' one.
                If (Me._Species Is Nothing) Then
                    ' The string is the entity set name from the EntityContainer and becomes the
                    ' path segment after the service root. It must match the Edmx spelling
                    ' exactly.
                    Me._Species = MyBase.CreateQuery(Of Species)("Species")
                End If
                Return Me._Species
            End Get
        End Property
        
        ''' <summary>
        ''' Backing cache for the Species query. It is Nothing until the property is first read, and
        ''' it is held per context instance because it is not Shared.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Species As Global.Microsoft.OData.Client.DataServiceQuery(Of Species)
        
        '''<summary>
        '''There are no comments for SpeciesEducationLinks in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property SpeciesEducationLinks() As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesEducationLink)
            Get
                ' Uses the same lazy pattern as Species: the query is built on first read against
                ' the SpeciesEducationLinks set, then reused.
                If (Me._SpeciesEducationLinks Is Nothing) Then
                    Me._SpeciesEducationLinks = MyBase.CreateQuery(Of SpeciesEducationLink)("SpeciesEducationLinks")
                End If
                Return Me._SpeciesEducationLinks
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the SpeciesEducationLinks query; it stays Nothing until the first read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesEducationLinks As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesEducationLink)
        
        '''<summary>
        '''There are no comments for SpeciesHerds in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property SpeciesHerds() As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerd)
            Get
                ' Built once against the SpeciesHerds set, whose entities link back to Species and
                ' on to SpeciesHerdPopulations through the bindings in Edmx.
                If (Me._SpeciesHerds Is Nothing) Then
                    Me._SpeciesHerds = MyBase.CreateQuery(Of SpeciesHerd)("SpeciesHerds")
                End If
                Return Me._SpeciesHerds
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the SpeciesHerds query; it stays Nothing until the first read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesHerds As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerd)
        
        '''<summary>
        '''There are no comments for SpeciesHerdPopulations in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property SpeciesHerdPopulations() As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerdPopulation)
            Get
                ' Built once against the SpeciesHerdPopulations set, which holds per-herd rows
                ' bound to SpeciesHerds.
                If (Me._SpeciesHerdPopulations Is Nothing) Then
                    Me._SpeciesHerdPopulations = MyBase.CreateQuery(Of SpeciesHerdPopulation)("SpeciesHerdPopulations")
                End If
                Return Me._SpeciesHerdPopulations
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the SpeciesHerdPopulations query.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesHerdPopulations As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerdPopulation)
        
        '''<summary>
        '''There are no comments for SpeciesIcons in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property SpeciesIcons() As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesIcon)
            Get
                ' Built once against the SpeciesIcons set, which has no navigation bindings in
                ' Edmx, so its entities reach no other set.
                If (Me._SpeciesIcons Is Nothing) Then
                    Me._SpeciesIcons = MyBase.CreateQuery(Of SpeciesIcon)("SpeciesIcons")
                End If
                Return Me._SpeciesIcons
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the SpeciesIcons query.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesIcons As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesIcon)
        
        '''<summary>
        '''There are no comments for SpeciesPopulations in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property SpeciesPopulations() As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesPopulation)
            Get
                ' Built once against the plural SpeciesPopulations set. The Species navigation
                ' named SpeciesPopulation (singular) points into this same set.
                If (Me._SpeciesPopulations Is Nothing) Then
                    Me._SpeciesPopulations = MyBase.CreateQuery(Of SpeciesPopulation)("SpeciesPopulations")
                End If
                Return Me._SpeciesPopulations
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the SpeciesPopulations query.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesPopulations As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesPopulation)
        
        '''<summary>
        '''There are no comments for Status in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property Status() As Global.Microsoft.OData.Client.DataServiceQuery(Of Status)
            Get
                If (Me._Status Is Nothing) Then
                    ' Here the set name is singular and equals the type name, so the set and the
                    ' class share the string "Status".
                    Me._Status = MyBase.CreateQuery(Of Status)("Status")
                End If
                Return Me._Status
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the Status query; it stays Nothing until the first read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _Status As Global.Microsoft.OData.Client.DataServiceQuery(Of Status)
        
        ''' <summary>
        ''' Queues a new Species for insertion into the Species set. AddObject only records the
        ''' entity in this context's tracking, and nothing reaches the server until changes are
        ''' saved. Adding an entity the context already tracks throws.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Sub AddToSpecies(ByVal species As Species)
            MyBase.AddObject("Species", species)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Sub AddToSpeciesEducationLinks(ByVal speciesEducationLink As SpeciesEducationLink)
            ' The set name must be SpeciesEducationLinks, the set whose EntityType is
            ' SpeciesEducationLink in Edmx.
            MyBase.AddObject("SpeciesEducationLinks", speciesEducationLink)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Sub AddToSpeciesHerds(ByVal speciesHerd As SpeciesHerd)
            ' Queues a herd under the SpeciesHerds set. It stays local until the context saves its
            ' changes.
            MyBase.AddObject("SpeciesHerds", speciesHerd)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Sub AddToSpeciesHerdPopulations(ByVal speciesHerdPopulation As SpeciesHerdPopulation)
            ' Queues a herd population row under the SpeciesHerdPopulations set.
            MyBase.AddObject("SpeciesHerdPopulations", speciesHerdPopulation)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Sub AddToSpeciesIcons(ByVal speciesIcon As SpeciesIcon)
            ' Queues an icon under the SpeciesIcons set.
            MyBase.AddObject("SpeciesIcons", speciesIcon)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Sub AddToSpeciesPopulations(ByVal speciesPopulation As SpeciesPopulation)
            ' Queues a population row under the plural SpeciesPopulations set, not under the
            ' singular navigation name.
            MyBase.AddObject("SpeciesPopulations", speciesPopulation)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public Sub AddToStatus(ByVal status As Status)
            ' Queues a Status entity under the singular Status set, matching the string used by
            ' the Status query above.
            MyBase.AddObject("Status", status)
        End Sub
        
        '''<summary>
        '''Contains schema loaded from the edmx file.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private MustInherit Class GeneratedEdmModel
            
            ''' <summary>
            ''' Holds the full CSDL for the service in one constant: seven entity types, each keyed
            ''' on an Int32 Id, and one EntityContainer. The container's set names are the strings
            ''' used by the query properties and AddTo methods above. NavigationPropertyBinding
            ''' entries tie a navigation name to its target set; for instance,
            ''' Species.SpeciesPopulation binds to SpeciesPopulations, which is why SpeciesSingle
            ''' uses the singular segment. Population is non-nullable on SpeciesHerdPopulation but
            ''' nullable on SpeciesPopulation, and both SortOrder properties are nullable.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
            Private Const Edmx As String = "<edmx:Edmx Version=""4.0"" xmlns:edmx=""http://docs.oasis-open.org/odata/ns/edmx"">" &
                "  <edmx:DataServices>" &
                "    <Schema Namespace=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation"" xmlns=""http://docs.oasis-open.org/odata/ns/edm"">" &
                "      <EntityType Name=""Species"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Id"" />" &
                "        </Key>" &
                "        <Property Name=""Name"" Type=""Edm.String"" />" &
                "        <Property Name=""AlbertaMostRecentStatus"" Type=""Edm.String"" />" &
                "        <Property Name=""AlbertaMostRecentStatusYear"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""StatusColourCode"" Type=""Edm.String"" />" &
                "        <Property Name=""GraphSource"" Type=""Edm.String"" />" &
                "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""SpeciesEducationLinks"" Type=""Collection(CaltaTo.RALNEZA.EDW.Services.Spe" &
                "ciesAtRiskPopulation.SpeciesEducationLink)"" />" &
                "        <NavigationProperty Name=""SpeciesHerds"" Type=""Collection(CaltaTo.RALNEZA.EDW.Services.SpeciesAtRi" &
                "skPopulation.SpeciesHerd)"" />" &
                "        <NavigationProperty Name=""SpeciesPopulation"" Type=""Collection(CaltaTo.RALNEZA.EDW.Services.Species" &
                "AtRiskPopulation.SpeciesPopulation)"" />" &
                "      </EntityType>" &
                "      <EntityType Name=""SpeciesEducationLink"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Id"" />" &
                "        </Key>" &
                "        <Property Name=""SpeciesId"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""SpeciesName"" Type=""Edm.String"" />" &
                "        <Property Name=""LinkType"" Type=""Edm.String"" />" &
                "        <Property Name=""LinkName"" Type=""Edm.String"" />" &
                "        <Property Name=""UrlOrEmbed"" Type=""Edm.String"" />" &
                "        <Property Name=""Url"" Type=""Edm.String"" />" &
                "        <Property Name=""EmbedLink"" Type=""Edm.String"" />" &
                "        <Property Name=""SortOrder"" Type=""Edm.Int32"" />" &
                "        <Property Name=""DisplayIconName"" Type=""Edm.String"" />" &
                "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""Species"" Type=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.Spec" &
                "ies"" />" &
                "      </EntityType>" &
                "      <EntityType Name=""SpeciesHerd"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Id"" />" &
                "        </Key>" &
                "        <Property Name=""SpeciesId"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""HerdName"" Type=""Edm.String"" />" &
                "        <Property Name=""AlbertaMostRecentStatus"" Type=""Edm.String"" />" &
                "        <Property Name=""AlbertaMostRecentStatusYear"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""StatusColourCode"" Type=""Edm.String"" />" &
                "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""Species"" Type=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.Spec" &
                "ies"" />" &
                "        <NavigationProperty Name=""SpeciesHerdPopulation"" Type=""Collection(CaltaTo.RALNEZA.EDW.Services.S" &
                "peciesAtRiskPopulation.SpeciesHerdPopulation)"" />" &
                "      </EntityType>" &
                "      <EntityType Name=""SpeciesHerdPopulation"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Id"" />" &
                "        </Key>" &
                "        <Property Name=""HerdId"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""HerdName"" Type=""Edm.String"" />" &
                "        <Property Name=""PopulationYear"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""COSEWICStatus"" Type=""Edm.String"" />" &
                "        <Property Name=""Population"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""StatusColourCode"" Type=""Edm.String"" />" &
                "        <Property Name=""Source"" Type=""Edm.String"" />" &
                "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""SpeciesHerd"" Type=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.S" &
                "peciesHerd"" />" &
                "      </EntityType>" &
                "      <EntityType Name=""SpeciesIcon"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Id"" />" &
                "        </Key>" &
                "        <Property Name=""SpeciesName"" Type=""Edm.String"" />" &
                "        <Property Name=""IconSVGPath"" Type=""Edm.String"" />" &
                "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "      </EntityType>" &
                "      <EntityType Name=""SpeciesPopulation"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Id"" />" &
                "        </Key>" &
                "        <Property Name=""SpeciesId"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""SpeciesName"" Type=""Edm.String"" />" &
                "        <Property Name=""COSEWICStatus"" Type=""Edm.String"" />" &
                "        <Property Name=""PopulationYear"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""Population"" Type=""Edm.Int32"" />" &
                "        <Property Name=""StatusColourCode"" Type=""Edm.String"" />" &
                "        <Property Name=""Source"" Type=""Edm.String"" />" &
                "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""Species"" Type=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.Spec" &
                "ies"" />" &
                "      </EntityType>" &
                "      <EntityType Name=""Status"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Id"" />" &
                "        </Key>" &
                "        <Property Name=""GroupId"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""GroupName"" Type=""Edm.String"" />" &
                "        <Property Name=""StatusId"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <Property Name=""StatusName"" Type=""Edm.String"" />" &
                "        <Property Name=""StatusColourCode"" Type=""Edm.String"" />" &
                "        <Property Name=""SortOrder"" Type=""Edm.Int32"" />" &
                "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "      </EntityType>" &
                "      <EntityContainer Name=""SpeciesAtRiskPopulationDataset"">" &
                "        <EntitySet Name=""Species"" EntityType=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.Species" &
                """>" &
                "          <NavigationPropertyBinding Path=""SpeciesEducationLinks"" Target=""SpeciesEducationLinks"" />" &
                "          <NavigationPropertyBinding Path=""SpeciesHerds"" Target=""SpeciesHerds"" />" &
                "          <NavigationPropertyBinding Path=""SpeciesPopulation"" Target=""SpeciesPopulations"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""SpeciesEducationLinks"" EntityType=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopu" &
                "lation.SpeciesEducationLink"">" &
                "          <NavigationPropertyBinding Path=""Species"" Target=""Species"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""SpeciesHerds"" EntityType=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.Sp" &
                "eciesHerd"">" &
                "          <NavigationPropertyBinding Path=""Species"" Target=""Species"" />" &
                "          <NavigationPropertyBinding Path=""SpeciesHerdPopulation"" Target=""SpeciesHerdPopulations"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""SpeciesHerdPopulations"" EntityType=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopu" &
                "lation.SpeciesHerdPopulation"">" &
                "          <NavigationPropertyBinding Path=""SpeciesHerd"" Target=""SpeciesHerds"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""SpeciesIcons"" EntityType=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.Sp" &
                "eciesIcon"" />" &
                "        <EntitySet Name=""SpeciesPopulations"" EntityType=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulat" &
                "ion.SpeciesPopulation"">" &
                "          <NavigationPropertyBinding Path=""Species"" Target=""Species"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""Status"" EntityType=""CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.Status"" " &
                "/>" &
                "      </EntityContainer>" &
                "    </Schema>" &
                "  </edmx:DataServices>" &
                "</edmx:Edmx>"
            
            ''' <summary>
            ''' Parsed once, when GeneratedEdmModel is first touched. If parsing fails, the
            ''' exception surfaces as a TypeInitializationException, and every later access fails
            ''' the same way.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
            Private Shared ParsedModel As Global.Microsoft.OData.Edm.IEdmModel = LoadModelFromString
            
            ''' <summary>
            ''' Returns the same shared model on every call, so all contexts of this class reuse one
            ''' parse of Edmx. This is the method the constructor hands to LoadServiceModel.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
            Public Shared Function GetInstance() As Global.Microsoft.OData.Edm.IEdmModel
                Return SpeciesAtRiskPopulationDataset.GeneratedEdmModel.ParsedModel
            End Function
            
            ''' <summary>
            ''' Turns the Edmx constant into an IEdmModel through an XmlReader over an in-memory
            ''' string.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
            Private Shared Function LoadModelFromString() As Global.Microsoft.OData.Edm.IEdmModel
                Dim reader As Global.System.Xml.XmlReader = CreateXmlReader(Edmx)
                ' The Finally block disposes the reader whether Parse returns or throws, so a
                ' malformed schema does not leave the reader open.
                Try 
                    Return Global.Microsoft.OData.Edm.Csdl.EdmxReader.Parse(reader)
                Finally
                    CType(reader,Global.System.IDisposable).Dispose
                End Try
            End Function
            
            ''' <summary>
            ''' Wraps the string in a StringReader so that XmlReader.Create reads the schema from
            ''' memory rather than from a file or the network.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
            Private Shared Function CreateXmlReader(ByVal edmxToParse As String) As Global.System.Xml.XmlReader
                Return Global.System.Xml.XmlReader.Create(New Global.System.IO.StringReader(edmxToParse))
            End Function
        End Class
    End Class

    '''<summary>
    '''There are no comments for CaltaTo.RALNEZA.EDW.Services.SpeciesAtRiskPopulation.SpeciesSingle in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("SpeciesSingle")>  _
    Public Class SpeciesSingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of Species)
        
        ''' <summary>
        ''' Addresses one Species by a path relative to the context, for instance a key-addressed
        ''' path like Species(3). The navigation properties below extend that path.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            MyBase.New(context, path)
        End Sub
        
        ''' <summary>
        ''' Lets the caller state whether this single-entity query may be extended with further
        ''' segments. The navigation properties check that flag on every read.
        ''' </summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            MyBase.New(context, path, isComposable)
        End Sub
        
        '''<summary>
        '''There are no comments for SpeciesEducationLinks in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property SpeciesEducationLinks() As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesEducationLink)
            Get
                ' The check runs before the cache on every read. A non-composable query therefore
                ' throws NotSupportedException each time rather than handing back a query.
                If Not (Me.IsComposable) Then
                    Throw New Global.System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._SpeciesEducationLinks Is Nothing) Then
                    ' GetPath appends the navigation name to this query's own path. With a path of
                    ' Species(3), the result targets Species(3)/SpeciesEducationLinks, the links
                    ' of that one species rather than the whole set.
                    Me._SpeciesEducationLinks = Me.Context.CreateQuery(Of SpeciesEducationLink)(Me.GetPath("SpeciesEducationLinks"))
                End If
                Return Me._SpeciesEducationLinks
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the navigation query, built at most once per SpeciesSingle instance.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesEducationLinks As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesEducationLink)
        
        '''<summary>
        '''There are no comments for SpeciesHerds in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property SpeciesHerds() As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerd)
            Get
                ' Applies the same composability guard as SpeciesEducationLinks before any query
                ' is built or returned.
                If Not (Me.IsComposable) Then
                    Throw New Global.System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._SpeciesHerds Is Nothing) Then
                    ' The segment SpeciesHerds is both the navigation name on Species and the set
                    ' name, so the resulting path selects only the herds of the addressed species.
                    Me._SpeciesHerds = Me.Context.CreateQuery(Of SpeciesHerd)(Me.GetPath("SpeciesHerds"))
                End If
                Return Me._SpeciesHerds
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the SpeciesHerds navigation query of this one species.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesHerds As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerd)
        
        '''<summary>
        '''There are no comments for SpeciesPopulation in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Public ReadOnly Property SpeciesPopulation() As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesPopulation)
            Get
                ' Applies the same composability guard, checked on every read before the cache.
                If Not (Me.IsComposable) Then
                    Throw New Global.System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._SpeciesPopulation Is Nothing) Then
                    ' The segment is the singular navigation name SpeciesPopulation from the
                    ' Species entity type, not the SpeciesPopulations set name; the set name would
                    ' match no navigation property on Species.
                    Me._SpeciesPopulation = Me.Context.CreateQuery(Of SpeciesPopulation)(Me.GetPath("SpeciesPopulation"))
                End If
                Return Me._SpeciesPopulation
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the SpeciesPopulation navigation query of this one species.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.1.0")>  _
        Private _SpeciesPopulation As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesPopulation)
        
    End Class
End Namespace
