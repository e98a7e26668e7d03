' Defines an OData V4 client context for a water-quality data service. It exposes seven entity
' sets as lazily created query roots, offers one AddTo method per set to queue new entities, and
' maps in both directions between client classes and the service's schema-qualified type names.
' The constructor installs two name-resolution callbacks and a model loader, then switches the
' payload format to JSON. The loader hands back one EDM model, parsed once from the CSDL text
' embedded in the nested GeneratedEdmModel class and shared by every context instance. Both
' mapping callbacks depend on ROOTNAMESPACE, which is derived from this class's own namespace, so
' entity classes are only resolved when they sit in that same namespace.
Namespace WaterQualityService
#Region "WaterQualityAwicDataset"
    '''<summary>
    ''' There are no comments for WaterQualityAwicDataset in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityAwicDataset")>  _
    Public Class WaterQualityAwicDataset
        Inherits Global.Microsoft.OData.Client.DataServiceContext
        
        '''<summary>
        '''The . namespace.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private Shared ROOTNAMESPACE As String = GetType(WaterQualityAwicDataset).Namespace.Remove(GetType(WaterQualityAwicDataset).Namespace.LastIndexOf("WaterQualityService"))
        
        '''<summary>
        '''Initialize a new WaterQualityAwicDataset object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            ' Stores the service root and fixes the protocol at OData V4. The base context builds
            ' each entity set's URI relative to serviceRoot, so the LakeSamples query is addressed
            ' at serviceRoot followed by a LakeSamples segment. The steps below must keep their
            ' order: the resolvers and the model loader are assigned before UseJson is called,
            ' because JSON handling takes its model from that loader.
            MyBase.New(serviceRoot, Global.Microsoft.OData.Client.ODataProtocolVersion.V4)
            ' ResolveName is used when the client has to write a type name for a client object,
            ' for example while serializing an entity queued through one of the AddTo methods; it
            ' is the direction that turns a CLR type into a schema name.
            Me.ResolveName = AddressOf Me.ResolveNameFromType
            ' ResolveType is the reverse direction, used while materializing responses whose
            ' payload carries a type name. Together with the previous line it makes the two
            ' resolvers inverses over the entity classes in this namespace.
            Me.ResolveType = AddressOf Me.ResolveTypeFromName
            ' Only a delegate is stored here; the CSDL is parsed when GeneratedEdmModel is first
            ' touched, which runs its shared initializer once per application domain. Every
            ' context created later reuses the same parsed model instead of reading the embedded
            ' text again.
            Me.Format.LoadServiceModel = AddressOf WaterQualityAwicDataset.GeneratedEdmModel.GetInstance
            ' Selects JSON for reading and writing. No model is passed in, so UseJson obtains it
            ' from the LoadServiceModel delegate assigned on the previous line; moving this call
            ' above that assignment would leave the format without a model.
            Me.Format.UseJson()
        End Sub
        
        ''' <summary>
        ''' Type resolver installed as ResolveType. DefaultResolveType receives the schema namespace
        ''' and the client namespace; when typeName starts with the schema namespace it swaps that
        ''' prefix for the client namespace and looks up a class with the resulting name. For
        ''' example, the schema namespace followed by .Station maps to the Station class in
        ''' ROOTNAMESPACE plus WaterQualityService. A name from another namespace, or one with no
        ''' matching class, gives Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
            ' Maps a type name read from a response to a client type. ROOTNAMESPACE is this
            ' class's namespace with its trailing "WaterQualityService" removed. For
            ' "ixdelia.osip.data.WaterQualityService", LastIndexOf finds position 17, Remove leaves
            ' "ixdelia.osip.data.", and appending "WaterQualityService" restores the full client
            ' namespace. So a wire name in the service schema namespace resolves to the same-named
            ' class in this namespace.
            Dim resolvedType As Global.System.Type = MyBase.DefaultResolveType(typeName, "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic", ROOTNAMESPACE + "WaterQualityService")
            ' A resolved Type is handed back unchanged to the client's materializer.
            If (Not (resolvedType) Is Nothing) Then
                ' At this point resolvedType is one of the client classes whose name matched the
                ' payload's schema type name after the prefix swap.
                Return resolvedType
            End If
            ' Reached only when DefaultResolveType found no match, so the caller sees Nothing for
            ' names outside the schema namespace or without a client class.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Name resolver installed as ResolveName, the inverse of ResolveTypeFromName: it turns a
        ''' client class into the schema-qualified name sent to the service. The schema part comes
        ''' from the class's OriginalNameAttribute when present, otherwise from its CLR name, and
        ''' Nothing is returned for classes outside this context's namespace.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
            ' GetCustomAttributes is called with inherit set to True, so an OriginalNameAttribute
            ' inherited from a base class also counts. SingleOrDefault yields Nothing when the
            ' class carries none and throws InvalidOperationException if more than one comes back,
            ' so at most one original name can apply to a type.
            Dim originalNameAttribute As Global.Microsoft.OData.Client.OriginalNameAttribute = CType(Global.System.Linq.Enumerable.SingleOrDefault(Of Object)(CType(Global.Microsoft.OData.Client.Utility.GetCustomAttributes(clientType, GetType(Global.Microsoft.OData.Client.OriginalNameAttribute), true),Global.System.Collections.Generic.IEnumerable(Of Object))),Global.Microsoft.OData.Client.OriginalNameAttribute)
            ' The comparison ignores case but must match the whole namespace: a class in a nested
            ' namespace such as WaterQualityService.Extra fails the test and falls through to
            ' Nothing. If this class's namespace were just WaterQualityService, LastIndexOf would
            ' return 0, Remove(0) would leave ROOTNAMESPACE empty, and the concatenation would
            ' compare against WaterQualityService alone.
            If clientType.Namespace.Equals(ROOTNAMESPACE + "WaterQualityService", Global.System.StringComparison.OrdinalIgnoreCase) Then
                ' The attribute, when present, takes priority over the CLR name.
                If (Not (originalNameAttribute) Is Nothing) Then
                    ' The original name decides the wire name, so a class renamed on the client
                    ' side still maps to its schema type; a class whose attribute reads Station is
                    ' written as the schema namespace plus .Station whatever the class itself is
                    ' called.
                    Return "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic." + originalNameAttribute.OriginalName
                End If
                ' Fallback for classes without the attribute: the CLR name is used as the schema
                ' type name directly, so renaming such a class changes the name the service
                ' receives.
                Return "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic." + clientType.Name
            End If
            ' Nothing signals that this resolver has no schema name to offer for a type from any
            ' other namespace.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Root query for the LakeSamples entity set, whose entities are keyed by StationNo
        ''' together with SampleDate in the embedded model. The backing field is filled on first
        ''' read through CreateQuery, and the same DataServiceQuery object is returned from then on.
        ''' No request goes to the service until this query, or a query composed from it, is
        ''' enumerated or executed.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("LakeSamples")>  _
        Public ReadOnly Property LakeSamples() As Global.Microsoft.OData.Client.DataServiceQuery(Of LakeSample)
            Get
                ' Nothing here means the query has not been created yet; the first read of the
                ' property takes this branch, every later one skips it.
                If (Me._LakeSamples Is Nothing) Then
                    ' CreateQuery only builds a query rooted at the LakeSamples segment and
                    ' performs no request. The string has to match the entity set name in the
                    ' embedded model and in AddToLakeSamples.
                    Me._LakeSamples = MyBase.CreateQuery(Of LakeSample)("LakeSamples")
                End If
                ' LINQ operators applied to the returned IQueryable build new query objects, so
                ' this cached root stays an unfiltered query over the whole set.
                Return Me._LakeSamples
            End Get
        End Property
        
        ''' <summary>
        ''' Backing store for LakeSamples; it stays Nothing until the property is first read, and
        ''' being private, the property is the only way to reach it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _LakeSamples As Global.Microsoft.OData.Client.DataServiceQuery(Of LakeSample)
        
        ''' <summary>
        ''' Root query for the RiverSamples entity set. Like LakeSamples, its entities are keyed by
        ''' StationNo plus SampleDate and carry a Station navigation bound to the Stations set. The
        ''' query object is created once and cached in _RiverSamples for later reads.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("RiverSamples")>  _
        Public ReadOnly Property RiverSamples() As Global.Microsoft.OData.Client.DataServiceQuery(Of RiverSample)
            Get
                ' First read takes this branch; afterwards the cached query is reused.
                If (Me._RiverSamples Is Nothing) Then
                    ' Builds, without contacting the service, a query addressed at the
                    ' RiverSamples segment beneath the service root.
                    Me._RiverSamples = MyBase.CreateQuery(Of RiverSample)("RiverSamples")
                End If
                ' Returns the shared root query; filters composed on it produce separate query
                ' objects.
                Return Me._RiverSamples
            End Get
        End Property
        
        ''' <summary>
        ''' Holds the lazily created RiverSamples query; Nothing until the property getter first
        ''' runs.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _RiverSamples As Global.Microsoft.OData.Client.DataServiceQuery(Of RiverSample)
        
        ''' <summary>
        ''' Root query for the SampleInventories entity set, whose key in the embedded model is the
        ''' pair StationNo and SampleMatrixCode rather than a sample date. The DataServiceQuery is
        ''' created on first read and returned from the cache afterwards.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("SampleInventories")>  _
        Public ReadOnly Property SampleInventories() As Global.Microsoft.OData.Client.DataServiceQuery(Of SampleInventory)
            Get
                ' Branch taken only while no SampleInventories query has been built.
                If (Me._SampleInventories Is Nothing) Then
                    ' The segment name is plural while the entity type is SampleInventory; the set
                    ' name, not the type name, is what has to match the model's EntitySet.
                    Me._SampleInventories = MyBase.CreateQuery(Of SampleInventory)("SampleInventories")
                End If
                ' Later reads return this same instance, so the root query is created once per
                ' context.
                Return Me._SampleInventories
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the SampleInventories root query, filled by the property getter on first use.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SampleInventories As Global.Microsoft.OData.Client.DataServiceQuery(Of SampleInventory)
        
        ''' <summary>
        ''' Root query for the Stations entity set, keyed by StationNo alone. The sample sets,
        ''' SampleInventories and WaterQualityRecords all reference this set through their Station
        ''' navigation in the model. The query is built once and cached.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Stations")>  _
        Public ReadOnly Property Stations() As Global.Microsoft.OData.Client.DataServiceQuery(Of Station)
            Get
                ' No Stations query exists yet only on the first read of this property.
                If (Me._Stations Is Nothing) Then
                    ' Builds the query for the Stations segment; nothing is fetched until it is
                    ' enumerated.
                    Me._Stations = MyBase.CreateQuery(Of Station)("Stations")
                End If
                ' Returns the cached root; composed queries do not alter it.
                Return Me._Stations
            End Get
        End Property
        
        ''' <summary>
        ''' Backing store for the Stations query, Nothing until first requested.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Stations As Global.Microsoft.OData.Client.DataServiceQuery(Of Station)
        
        ''' <summary>
        ''' Root query for the StationTypes entity set, whose key is the integer TypeCode. Station
        ''' entities point into this set through their StationType navigation, with StationTypeCode
        ''' referencing TypeCode. The query object is created lazily and reused.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("StationTypes")>  _
        Public ReadOnly Property StationTypes() As Global.Microsoft.OData.Client.DataServiceQuery(Of StationType)
            Get
                ' Taken only on the first read, when the field is still Nothing.
                If (Me._StationTypes Is Nothing) Then
                    ' Creates the StationTypes query without issuing any request.
                    Me._StationTypes = MyBase.CreateQuery(Of StationType)("StationTypes")
                End If
                ' Every later read returns this one instance.
                Return Me._StationTypes
            End Get
        End Property
        
        ''' <summary>
        ''' Cache for the StationTypes query; set once by the getter.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _StationTypes As Global.Microsoft.OData.Client.DataServiceQuery(Of StationType)
        
        ''' <summary>
        ''' Root query for the WaterQualityRatings entity set, keyed by the string Code. Each rating
        ''' exposes five collection navigations that the model binds to WaterQualityRecords. The
        ''' query is built on first read and cached.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatings")>  _
        Public ReadOnly Property WaterQualityRatings() As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRating)
            Get
                ' Only the first read finds the field empty and creates the query.
                If (Me._WaterQualityRatings Is Nothing) Then
                    ' The set name matches the one used by AddToWaterQualityRatings and the
                    ' model's EntitySet; nothing is sent here.
                    Me._WaterQualityRatings = MyBase.CreateQuery(Of WaterQualityRating)("WaterQualityRatings")
                End If
                ' Returns the shared root query; filters applied to it yield new query objects.
                Return Me._WaterQualityRatings
            End Get
        End Property
        
        ''' <summary>
        ''' Holds the WaterQualityRatings query once the property has been read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRatings As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRating)
        
        ''' <summary>
        ''' Root query for the WaterQualityRecords entity set, keyed by the integer Id. Each record
        ''' references a Station by StationNo and up to five ratings, each by a rating-code property
        ''' referencing WaterQualityRating.Code. The query is created once and then reused.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRecords")>  _
        Public ReadOnly Property WaterQualityRecords() As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
            Get
                ' Branch runs only on the first read, while the cache is empty.
                If (Me._WaterQualityRecords Is Nothing) Then
                    ' Builds the query for the WaterQualityRecords segment without any network
                    ' call.
                    Me._WaterQualityRecords = MyBase.CreateQuery(Of WaterQualityRecord)("WaterQualityRecords")
                End If
                ' Later reads get this same root query back.
                Return Me._WaterQualityRecords
            End Get
        End Property
        
        ''' <summary>
        ''' Backing store for the WaterQualityRecords query, Nothing until first use.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRecords As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        
        ''' <summary>
        ''' Queues lakeSample for insertion into LakeSamples. AddObject only starts tracking the
        ''' entity in the Added state; the create request is sent by a later SaveChanges on this
        ''' same context. The base call rejects a Nothing entity and an entity this context already
        ''' tracks.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub AddToLakeSamples(ByVal lakeSample As LakeSample)
            ' The set name is passed as a plain string, so it has to stay identical to the name
            ' used by the LakeSamples query property and the embedded model.
            MyBase.AddObject("LakeSamples", lakeSample)
        End Sub
        
        ''' <summary>
        ''' Queues riverSample as a new entity in RiverSamples; it stays local until SaveChanges,
        ''' and adding an object this context already tracks is rejected.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub AddToRiverSamples(ByVal riverSample As RiverSample)
            ' Uses the same RiverSamples set name as the query property; the entity's key in the
            ' model is StationNo plus SampleDate.
            MyBase.AddObject("RiverSamples", riverSample)
        End Sub
        
        ''' <summary>
        ''' Queues sampleInventory for creation in SampleInventories; nothing is sent before
        ''' SaveChanges on this context.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub AddToSampleInventories(ByVal sampleInventory As SampleInventory)
            ' The entity set string is the plural SampleInventories, matching the model's
            ' EntitySet rather than the SampleInventory type name.
            MyBase.AddObject("SampleInventories", sampleInventory)
        End Sub
        
        ''' <summary>
        ''' Queues station for insertion into Stations, tracked as Added until SaveChanges sends it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub AddToStations(ByVal station As Station)
            ' Stations is keyed by StationNo alone in the model, so that value identifies the new
            ' entity once created.
            MyBase.AddObject("Stations", station)
        End Sub
        
        ''' <summary>
        ''' Queues stationType for insertion into StationTypes; the request is deferred to
        ''' SaveChanges.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub AddToStationTypes(ByVal stationType As StationType)
            ' StationTypes is the set that Station entities reference through StationTypeCode,
            ' which points to TypeCode.
            MyBase.AddObject("StationTypes", stationType)
        End Sub
        
        ''' <summary>
        ''' Queues waterQualityRating for insertion into WaterQualityRatings, tracked locally until
        ''' SaveChanges.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub AddToWaterQualityRatings(ByVal waterQualityRating As WaterQualityRating)
            ' Ratings are keyed by the string Code, which the rating-code properties of
            ' WaterQualityRecord refer to.
            MyBase.AddObject("WaterQualityRatings", waterQualityRating)
        End Sub
        
        ''' <summary>
        ''' Queues waterQualityRecord for insertion into WaterQualityRecords; the create request is
        ''' issued by a later SaveChanges.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub AddToWaterQualityRecords(ByVal waterQualityRecord As WaterQualityRecord)
            ' The set name must match the WaterQualityRecords query property and entity set;
            ' records are keyed by the integer Id.
            MyBase.AddObject("WaterQualityRecords", waterQualityRecord)
        End Sub
        
        ''' <summary>
        ''' Holds the service's EDM model as embedded CSDL text and parses it once. The class is
        ''' MustInherit and has only shared members, so it is never instantiated; GetInstance,
        ''' registered by the constructor as the model loader, is its only public entry point. Being
        ''' private and nested, it is reachable only from WaterQualityAwicDataset.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private MustInherit Class GeneratedEdmModel
            
            ''' <summary>
            ''' CSDL in EDMX 4.0 form describing one schema with seven entity types and a container
            ''' named like this class whose seven entity sets match the strings used by the query
            ''' properties and AddTo methods. The text is joined from literal fragments, some
            ''' splitting a name mid-word; only the joined text matters to the parser, so edits must
            ''' keep each element intact across the joins. Keys: LakeSample and RiverSample use
            ''' StationNo plus SampleDate, SampleInventory StationNo plus SampleMatrixCode, Station
            ''' StationNo, StationType TypeCode, WaterQualityRating Code, WaterQualityRecord Id.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Private Const Edmx As String = "<edmx:Edmx Version=""4.0"" xmlns:edmx=""http://docs.oasis-open.org/odata/ns/edmx"">" &
                "  <edmx:DataServices>" &
                "    <Schema Namespace=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic"" xmlns=""http://docs.oasis-o" &
                "pen.org/odata/ns/edm"">" &
                "      <EntityType Name=""LakeSample"">" &
                "        <Key>" &
                "          <PropertyRef Name=""StationNo"" />" &
                "          <PropertyRef Name=""SampleDate"" />" &
                "        </Key>" &
                "        <Property Name=""SecchiDiskTranparency"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ChlorophyllAll"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PhosphorusTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PhosphorusTotalDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AmmoniaDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AmmoniaTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenNO3NO2"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenDissolvedNO3NO2"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenDissolvedNitrate"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenNitrate"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenNitrite"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenDissolvedNitrite"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenTotalKjeldahl"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""TotalNitrogen"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SpecificConductanceLab"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""TotalDissolvedSolids"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ResidueFilterable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ResidueNonFilterable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PhLab"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AlkalinityTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AlkalinityPhenolphthalein"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""HardnessTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""HardnessTotal2"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Bicarbonate"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BicarbonateLab"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Carbonate"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonateDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ChlorideDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SulphateDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CalciumDissolvedFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CalciumDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""MagnesiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SodiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PotassiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""FluorideDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonDissolvedOrganic"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilicaDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilicaReactive"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilicaReactiveFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Calcium43Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Magnesium25Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonTotalOrganic"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonTotalOrganic2"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""TotalOrganicCarbon"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonTotalInorganic"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""TotalInorganicCarbon"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonDissolvedInorganic"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonDissolvedInorganic2"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""IronExtractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CalciumExtractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""MagnesiumExtractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""StationNo"" Type=""Edm.String"" />" &
                "        <Property Name=""SampleDate"" Type=""Edm.DateTimeOffset"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""Station"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.S" &
                "tation"">" &
                "          <ReferentialConstraint Property=""StationNo"" ReferencedProperty=""StationNo"" />" &
                "        </NavigationProperty>" &
                "      </EntityType>" &
                "      <EntityType Name=""RiverSample"">" &
                "        <Key>" &
                "          <PropertyRef Name=""StationNo"" />" &
                "          <PropertyRef Name=""SampleDate"" />" &
                "        </Key>" &
                "        <Property Name=""PH_Field"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PH_Lab"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SpecificConductance_Field"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SpecificConductance_Lab"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SecchiDiskTransparency"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ChlorophyllAll"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PhosphorusTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PhosphorusTotalDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AmmoniaDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AmmoniaTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenNO3NO2"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenDisolvedNO3NO2"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenDissolvedNitrate"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenNitrate"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenNitrite"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenDissolvedNitrite"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NitrogenTotalKjeldahl"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""TotalNitrogen"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""TotalDissolvedSolids"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ResidueFilterable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ResidueNonFilterable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AlkalinityTotalCaCO3"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AlkalinityPhenoLphthalein"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ChlorideDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SulphateDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CalciumDissolvedFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CalciumDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""MagnesiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SodiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PotassiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""FluorideDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonDissolvedOrganic"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Aluminum27Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AluminumDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""AluminumDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ArsenicTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ArsenicTotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Arsenic75Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ArsenicDissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Arsenic75Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilicaDisolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilicaReactive"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilicaReactiveFiltered"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Temperature"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""OxgenDissolvedFieldMeter"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""OxgenDissolvedWinkler"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Turbidity"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ColourTrue"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ColiformsFecal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""EscherichiaColi"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Silver107TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilverTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilverTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Silver107Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilverExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilverExractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Silver107Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilverDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SilverDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Cadmium114TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CadmiumTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CadmiumTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Cadmium114Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CadmiumExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CadmiumExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Cadmium111Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Cadmium114Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CadmiumDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CadmiumDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Cobalt59TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CobaltTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CobaltTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Cobalt59Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CobaltExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CobaltExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Cobalt59Dissovled"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CobaltDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CobaltDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Copper63TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Copper65TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CopperTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CopperTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Copper65Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Copper63Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CopperExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CopperExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Copper65Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Copper63Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CopperDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CopperDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead206TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead207TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead208TotalRecocerable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""LeadTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""LeadTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead206Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead207Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead208Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""LeadExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""LeadExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead206Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead207Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Lead208Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""LeadDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""LeadDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Manganese55TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ManganeseTotalUgl"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ManganeseTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Manganese55Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ManganeseExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ManganeseExtratableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Manganese55Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ManganeseDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ManganeseDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""MercuryTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Nickel60TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NickelTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NickelTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Nickel60Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NickelExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NickelExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Nickel60Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NickelDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NickelDIssolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Selenium77TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Selenium82TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SeleniumTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SeleniumTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Selenium77Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Selenium82Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SeleniumExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SeleniumExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Selenium77Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Selenium82Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SeleniumDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""SeleniumDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Zinc66TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Zinc68TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ZincTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ZincTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Zinc66Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Zince68Extractable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ZincExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ZincExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Zinc66Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Zinc68Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ZincDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ZincDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ArsenicTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ArsenicDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ArsenicExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""ArsenicExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Boron10TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Boron11TotalRecoverable"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BoronTotalUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BoronTotalMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Boron10ExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Boron11ExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BoronExtractableUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BoronExtractableMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Boron10Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Boron11Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BoronDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BoronDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CyanideTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Cyanide"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Iron54Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Iron57Dissolved"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""IronDissolvedUgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""IronDissolvedMgL"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""HardnessTotal"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""HardnessTotal2"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Bicarbonate"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BicarbonateLab"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Carbonate"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""CarbonateLab"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""StationNo"" Type=""Edm.String"" />" &
                "        <Property Name=""SampleDate"" Type=""Edm.DateTimeOffset"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""Station"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.S" &
                "tation"">" &
                "          <ReferentialConstraint Property=""StationNo"" ReferencedProperty=""StationNo"" />" &
                "        </NavigationProperty>" &
                "      </EntityType>" &
                "      <EntityType Name=""SampleInventory"">" &
                "        <Key>" &
                "          <PropertyRef Name=""StationNo"" />" &
                "          <PropertyRef Name=""SampleMatrixCode"" />" &
                "        </Key>" &
                "        <Property Name=""SampleMatrix"" Type=""Edm.String"" />" &
                "        <Property Name=""SampleClassIndicator"" Type=""Edm.String"" />" &
                "        <Property Name=""AgencyCode"" Type=""Edm.String"" />" &
                "        <Property Name=""SampleCount"" Type=""Edm.Int32"" />" &
                "        <Property Name=""EarliestSample"" Type=""Edm.DateTimeOffset"" />" &
                "        <Property Name=""MostRecentSample"" Type=""Edm.DateTimeOffset"" />" &
                "        <Property Name=""PriorSeventies"" Type=""Edm.Int32"" />" &
                "        <Property Name=""Seventies"" Type=""Edm.Int32"" />" &
                "        <Property Name=""Eighties"" Type=""Edm.Int32"" />" &
                "        <Property Name=""Nineties"" Type=""Edm.Int32"" />" &
                "        <Property Name=""TwoThousands"" Type=""Edm.Int32"" />" &
                "        <Property Name=""NoMetals"" Type=""Edm.Int32"" />" &
                "        <Property Name=""Metals"" Type=""Edm.Int32"" />" &
                "        <Property Name=""Pesticides"" Type=""Edm.Int32"" />" &
                "        <Property Name=""NoPesticides"" Type=""Edm.Int32"" />" &
                "        <Property Name=""StationNo"" Type=""Edm.String"" />" &
                "        <Property Name=""SampleMatrixCode"" Type=""Edm.String"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""Station"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.S" &
                "tation"">" &
                "          <ReferentialConstraint Property=""StationNo"" ReferencedProperty=""StationNo"" />" &
                "        </NavigationProperty>" &
                "      </EntityType>" &
                "      <EntityType Name=""Station"">" &
                "        <Key>" &
                "          <PropertyRef Name=""StationNo"" />" &
                "        </Key>" &
                "        <Property Name=""StationName"" Type=""Edm.String"" />" &
                "        <Property Name=""StationTypeCode"" Type=""Edm.Int32"" />" &
                "        <Property Name=""Location"" Type=""Edm.String"" />" &
                "        <Property Name=""Latitude"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""Longitude"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""RiverSubBasinCode"" Type=""Edm.String"" />" &
                "        <Property Name=""BasinName"" Type=""Edm.String"" />" &
                "        <Property Name=""StationNo"" Type=""Edm.String"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""StationType"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityA" &
                "wic.StationType"">" &
                "          <ReferentialConstraint Property=""StationTypeCode"" ReferencedProperty=""TypeCode" &
                """ />" &
                "        </NavigationProperty>" &
                "      </EntityType>" &
                "      <EntityType Name=""StationType"">" &
                "        <Key>" &
                "          <PropertyRef Name=""TypeCode"" />" &
                "        </Key>" &
                "        <Property Name=""Name"" Type=""Edm.String"" />" &
                "        <Property Name=""TypeCode"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "      </EntityType>" &
                "      <EntityType Name=""WaterQualityRating"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Code"" />" &
                "        </Key>" &
                "        <Property Name=""Name"" Type=""Edm.String"" />" &
                "        <Property Name=""Description"" Type=""Edm.String"" />" &
                "        <Property Name=""MinValue"" Type=""Edm.Int32"" />" &
                "        <Property Name=""MaxValue"" Type=""Edm.Int32"" />" &
                "        <Property Name=""WebColor"" Type=""Edm.String"" />" &
                "        <Property Name=""Code"" Type=""Edm.String"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""WaterQualityBacterialRatings"" Type=""Collection(CaltaTo.RALNEZA" &
                ".EDW.Services.WaterQualityAwic.WaterQualityRecord)"" />" &
                "        <NavigationProperty Name=""WaterQualityNutrientsRatings"" Type=""Collection(CaltaTo.RALNEZA" &
                ".EDW.Services.WaterQualityAwic.WaterQualityRecord)"" />" &
                "        <NavigationProperty Name=""WaterQualityPesticidesRatings"" Type=""Collection(CaltaTo.RALNEZA" &
                ".EDW.Services.WaterQualityAwic.WaterQualityRecord)"" />" &
                "        <NavigationProperty Name=""WaterQualityMetalsRatings"" Type=""Collection(CaltaTo.RALNEZA.E" &
                "DW.Services.WaterQualityAwic.WaterQualityRecord)"" />" &
                "        <NavigationProperty Name=""WaterQualityRatings"" Type=""Collection(CaltaTo.RALNEZA.EDW.Se" &
                "rvices.WaterQualityAwic.WaterQualityRecord)"" />" &
                "      </EntityType>" &
                "      <EntityType Name=""WaterQualityRecord"">" &
                "        <Key>" &
                "          <PropertyRef Name=""Id"" />" &
                "        </Key>" &
                "        <Property Name=""StationNo"" Type=""Edm.String"" />" &
                "        <Property Name=""StationName"" Type=""Edm.String"" />" &
                "        <Property Name=""PeriodStartYear"" Type=""Edm.Int32"" />" &
                "        <Property Name=""PeriodEndYear"" Type=""Edm.Int32"" />" &
                "        <Property Name=""Period"" Type=""Edm.String"" />" &
                "        <Property Name=""PeriodAbbreviation"" Type=""Edm.String"" />" &
                "        <Property Name=""MetalsIndex"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""NutrientsIndex"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""BacterialIndex"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""PesticidesIndex"" Type=""Edm.Decimal"" />" &
                "        <Property Name=""WaterQualityIndex"" Type=""Edm.Int32"" />" &
                "        <Property Name=""MetalsRatingCode"" Type=""Edm.String"" />" &
                "        <Property Name=""NutrientsRatingCode"" Type=""Edm.String"" />" &
                "        <Property Name=""BacterialRatingCode"" Type=""Edm.String"" />" &
                "        <Property Name=""PesticidesRatingCode"" Type=""Edm.String"" />" &
                "        <Property Name=""WaterQualityIndexRatingCode"" Type=""Edm.String"" />" &
                "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &
                "        <NavigationProperty Name=""Station"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.S" &
                "tation"">" &
                "          <ReferentialConstraint Property=""StationNo"" ReferencedProperty=""StationNo"" />" &
                "        </NavigationProperty>" &
                "        <NavigationProperty Name=""WaterQualityRatingMetals"" Type=""CaltaTo.RALNEZA.EDW.Services." &
                "WaterQualityAwic.WaterQualityRating"">" &
                "          <ReferentialConstraint Property=""MetalsRatingCode"" ReferencedProperty=""Code"" />" &
                "        </NavigationProperty>" &
                "        <NavigationProperty Name=""WaterQualityRatingNutrients"" Type=""CaltaTo.RALNEZA.EDW.Servic" &
                "es.WaterQualityAwic.WaterQualityRating"">" &
                "          <ReferentialConstraint Property=""NutrientsRatingCode"" ReferencedProperty=""Code"" />" &
                "        </NavigationProperty>" &
                "        <NavigationProperty Name=""WaterQualityRatingPesticides"" Type=""CaltaTo.RALNEZA.EDW.Servi" &
                "ces.WaterQualityAwic.WaterQualityRating"">" &
                "          <ReferentialConstraint Property=""PesticidesRatingCode"" ReferencedProperty=""Code" &
                """ />" &
                "        </NavigationProperty>" &
                "        <NavigationProperty Name=""WaterQualityRatingBacterial"" Type=""CaltaTo.RALNEZA.EDW.Service" &
                "s.WaterQualityAwic.WaterQualityRating"">" &
                "          <ReferentialConstraint Property=""BacterialRatingCode"" ReferencedProperty=""Code""" &
                " />" &
                "        </NavigationProperty>" &
                "        <NavigationProperty Name=""WaterQualityRating"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQu" &
                "alityAwic.WaterQualityRating"">" &
                "          <ReferentialConstraint Property=""WaterQualityIndexRatingCode"" ReferencedProperty" &
                "=""Code"" />" &
                "        </NavigationProperty>" &
                "      </EntityType>" &
                "      <EntityContainer Name=""WaterQualityAwicDataset"">" &
                "        <EntitySet Name=""LakeSamples"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic." &
                "LakeSample"">" &
                "          <NavigationPropertyBinding Path=""Station"" Target=""Stations"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""RiverSamples"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic" &
                ".RiverSample"">" &
                "          <NavigationPropertyBinding Path=""Station"" Target=""Stations"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""SampleInventories"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualit" &
                "yAwic.SampleInventory"">" &
                "          <NavigationPropertyBinding Path=""Station"" Target=""Stations"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""Stations"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.Sta" &
                "tion"">" &
                "          <NavigationPropertyBinding Path=""StationType"" Target=""StationTypes"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""StationTypes"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic." &
                "StationType"" />" &
                "        <EntitySet Name=""WaterQualityRatings"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQual" &
                "ityAwic.WaterQualityRating"">" &
                "          <NavigationPropertyBinding Path=""WaterQualityBacterialRatings"" Target=""WaterQua" &
                "lityRecords"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityNutrientsRatings"" Target=""WaterQua" &
                "lityRecords"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityPesticidesRatings"" Target=""WaterQu" &
                "alityRecords"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityMetalsRatings"" Target=""WaterQualit" &
                "yRecords"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityRatings"" Target=""WaterQualityRecor" &
                "ds"" />" &
                "        </EntitySet>" &
                "        <EntitySet Name=""WaterQualityRecords"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQual" &
                "ityAwic.WaterQualityRecord"">" &
                "          <NavigationPropertyBinding Path=""Station"" Target=""Stations"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityRatingMetals"" Target=""WaterQualityR" &
                "atings"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityRatingNutrients"" Target=""WaterQuali" &
                "tyRatings"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityRatingPesticides"" Target=""WaterQual" &
                "ityRatings"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityRatingBacterial"" Target=""WaterQuali" &
                "tyRatings"" />" &
                "          <NavigationPropertyBinding Path=""WaterQualityRating"" Target=""WaterQualityRating" &
                "s"" />" &
                "        </EntitySet>" &
                "      </EntityContainer>" &
                "    </Schema>" &
                "  </edmx:DataServices>" &
                "</edmx:Edmx>"
            
            ''' <summary>
            ''' Initialized by calling LoadModelFromString when the class's shared initializer runs,
            ''' so the CSDL is parsed once per application domain and the resulting model is shared
            ''' by every context. If parsing throws, the error is wrapped in a
            ''' TypeInitializationException, and every later use of GeneratedEdmModel in that
            ''' application domain fails the same way.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Private Shared ParsedModel As Global.Microsoft.OData.Edm.IEdmModel = LoadModelFromString
            
            ''' <summary>
            ''' Model loader assigned to Format.LoadServiceModel by the constructor. Besides entity
            ''' shapes, the model's navigation bindings tell the client which set a navigation leads
            ''' into; for example, a LakeSample's Station points into Stations, and each of a
            ''' WaterQualityRecord's five rating navigations points into WaterQualityRatings.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Public Shared Function GetInstance() As Global.Microsoft.OData.Edm.IEdmModel
                ' Returns the already parsed field, so repeated calls and separate contexts
                ' receive the same IEdmModel object and no parsing happens after the first time.
                Return WaterQualityAwicDataset.GeneratedEdmModel.ParsedModel
            End Function
            
            ''' <summary>
            ''' Turns the Edmx constant into an IEdmModel; it is called only by the ParsedModel
            ''' initializer. EdmxReader.Parse throws when the text cannot be read as an EDMX
            ''' document, which then surfaces as the type-initialization failure described on
            ''' ParsedModel.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Private Shared Function LoadModelFromString() As Global.Microsoft.OData.Edm.IEdmModel
                ' The reader is created before the Try block, so a failure while creating it
                ' leaves nothing for the Finally block to dispose.
                Dim reader As Global.System.Xml.XmlReader = WaterQualityAwicDataset.GeneratedEdmModel.CreateXmlReader(WaterQualityAwicDataset.GeneratedEdmModel.Edmx)
                ' The Try block ensures the reader is released whether parsing succeeds or throws.
                Try 
                    ' Parse reads the document to its end and builds the model; the return value
                    ' is computed before the Finally block runs, so disposing the reader
                    ' afterwards does not affect the returned model.
                    Return Global.Microsoft.OData.Edm.Csdl.EdmxReader.Parse(reader)
                Finally
                    ' Disposes the XmlReader through the IDisposable interface, releasing it as
                    ' soon as parsing is over.
                    CType(reader,Global.System.IDisposable).Dispose
                End Try
            End Function
            
            ''' <summary>
            ''' Wraps a string in a StringReader so that XmlReader can read in-memory text instead
            ''' of a file or stream. It is used only for the Edmx constant.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Private Shared Function CreateXmlReader(ByVal edmxToParse As String) As Global.System.Xml.XmlReader
                ' XmlReader.Create is called without settings, so the defaults apply: the input is
                ' read as a complete XML document and DTD processing is prohibited.
                Return Global.System.Xml.XmlReader.Create(New Global.System.IO.StringReader(edmxToParse))
            End Function
        End Class
    End Class
#End Region
End Namespace
