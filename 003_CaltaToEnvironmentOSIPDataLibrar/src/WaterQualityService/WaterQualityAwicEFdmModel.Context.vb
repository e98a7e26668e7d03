Imports Microsoft.OData.Client
Imports Microsoft.OData.Edm
Imports System.Xml

Namespace WaterQualityService
'''<summary>
'''There are no comments for WaterQualityAwicDataset in the schema.
'''</summary>
<Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityAwicDataset")>  _
Public Class WaterQualityAwicDataset
    Inherits Microsoft.OData.Client.DataServiceContext
    
    ''' <summary>
    ''' Each entity-set query field starts as Nothing and is filled on first access of its property.
    ''' After that, the same DataServiceQuery instance is returned for the life of this context.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _LakeSamples As Global.Microsoft.OData.Client.DataServiceQuery(Of LakeSample)
    
    ''' <summary>
    ''' Backs the RiverSamples property, which fills it with a query over the "RiverSamples" set. It
    ''' is an instance field, so two contexts built on the same service root each hold their own
    ''' root query and track entities separately. An entity loaded through one context is not seen
    ''' by the other's change tracking.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _RiverSamples As Global.Microsoft.OData.Client.DataServiceQuery(Of RiverSample)
    
    ''' <summary>
    ''' Backs SampleInventories, which fills it with a query over "SampleInventories" on first read.
    ''' Each inventory row points to one Station through StationNo. A station can therefore appear
    ''' in several inventory rows, one for each SampleMatrixCode recorded for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _SampleInventories As Global.Microsoft.OData.Client.DataServiceQuery(Of SampleInventory)
    
    ''' <summary>
    ''' Backs Stations. Four sets bind their Station navigation to this one, so this query's entity
    ''' set is where expanded Station links are read from. Keeping the Stations set name unchanged
    ''' matters for the reads here and also for every expand on those four sets.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Stations As Global.Microsoft.OData.Client.DataServiceQuery(Of Station)
    
    ''' <summary>
    ''' Backs StationTypes. StationType declares no navigation properties and its set has no
    ''' bindings, so rows from this query carry only Name and TypeCode. To find the stations of a
    ''' type, query Stations and filter on StationTypeCode.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationTypes As Global.Microsoft.OData.Client.DataServiceQuery(Of StationType)
    
    ''' <summary>
    ''' Backs WaterQualityRatings. Rating entities carry five collection navigations, and each one
    ''' is bound to the WaterQualityRecords set. An expand on any of them therefore returns records
    ''' from that set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatings As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRating)
    
    ''' <summary>
    ''' Backs WaterQualityRecords. Each record has six single-valued navigations: Station and five
    ''' rating links. Each link is tied by a ReferentialConstraint to one string code property, for
    ''' example MetalsRatingCode to WaterQualityRating.Code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRecords As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
    
    ''' <summary>
    ''' Strips the trailing "WaterQualityService" from this class's runtime namespace, keeping the
    ''' dot before it. For "A.B.WaterQualityService", LastIndexOf returns 4 and Remove(4) leaves
    ''' "A.B.", so appending "WaterQualityService" later rebuilds the full namespace. The namespace
    ''' must contain that text. If it does not, LastIndexOf returns -1, Remove throws, and the type
    ''' fails to initialize on first use. If the text appears twice, only the last occurrence is
    ''' cut.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private Shared ROOTNAMESPACE As String = GetType(WaterQualityAwicDataset).Namespace.Remove(GetType(WaterQualityAwicDataset).Namespace.LastIndexOf("WaterQualityService"))
    
    '''<summary>
    '''Initialize a new WaterQualityAwicDataset object.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Sub New(ByVal serviceRoot As Global.System.Uri)
        ' ODataProtocolVersion.V4 matches Version="4.0" in the embedded EDMX. Entity set names
        ' such as "LakeSamples" are resolved against serviceRoot.
        MyBase.New(serviceRoot, Global.Microsoft.OData.Client.ODataProtocolVersion.V4)
        ' Both resolvers must be set before any query is built. The client classes live in a
        ' different namespace from the server schema, so without them payload type names and
        ' client types would not map to each other.
        Me.ResolveName = AddressOf Me.ResolveNameFromType
        ' Resolves incoming type names through ResolveTypeFromName, which rewrites the server
        ' schema namespace into the client namespace.
        Me.ResolveType = AddressOf Me.ResolveTypeFromName
        ' Loads the service model from the embedded EDMX in GeneratedEdmModel rather than from the
        ' service. Every context shares the same parsed instance.
        Me.Format.LoadServiceModel = AddressOf GeneratedEdmModel.GetInstance
        ' Runs after LoadServiceModel is assigned, so JSON reading and writing uses the embedded
        ' model.
        Me.Format.UseJson()
    End Sub
    
    ''' <summary>
    ''' Serves as the ResolveType callback the constructor installs, which the client calls when a
    ''' payload names an entity type and it needs a CLR class to create. The two literals passed to
    ''' DefaultResolveType must stay in step with the schema Namespace in Edmx and with
    ''' ROOTNAMESPACE. ResolveNameFromType uses the same pair in the other direction, so a type
    ''' written out under one name is read back as the same class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
        ' Swaps the server schema namespace for the client namespace and looks up the type. For
        ' example, "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.Station" becomes the Station
        ' class under ROOTNAMESPACE & "WaterQualityService".
        Dim resolvedType As Global.System.Type = Me.DefaultResolveType(typeName, "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic", String.Concat(WaterQualityAwicDataset.ROOTNAMESPACE, "WaterQualityService"))
        ' A found type is returned unchanged, and the client materializes the entity as an
        ' instance of that class.
        If (Not (resolvedType) Is Nothing) Then
            Return resolvedType
        End If
        ' A name with no matching client type yields Nothing.
        Return Nothing
    End Function
    
    ''' <summary>
    ''' Serves as the ResolveName callback the constructor installs. The client calls it when
    ''' writing an entity, for example on SaveChanges after an AddTo call, to get the fully
    ''' qualified type name for the payload. SingleOrDefault throws if the lookup returns more than
    ''' one OriginalNameAttribute; it does not pick one of them. The namespace test and the prefix
    ''' both use the same strings as ResolveTypeFromName, so the two callbacks stay inverse to each
    ''' other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
        ' An OriginalNameAttribute, including one inherited from a base class, takes precedence
        ' over the CLR class name. SingleOrDefault gives Nothing when the type carries no such
        ' attribute.
        Dim nameAttribute As Microsoft.OData.Client.OriginalNameAttribute = CType(Global.Microsoft.OData.Client.Utility.GetCustomAttributes(clientType, GetType(Microsoft.OData.Client.OriginalNameAttribute), true).SingleOrDefault, Microsoft.OData.Client.OriginalNameAttribute)
        ' Only types in this client namespace are mapped. The comparison ignores case, so a
        ' namespace that differs only in letter case still matches.
        If (clientType.Namespace.Equals(String.Concat(WaterQualityAwicDataset.ROOTNAMESPACE, "WaterQualityService"), StringComparison.OrdinalIgnoreCase) = true) Then
            ' Example: a class named StationRecord that carries OriginalName("Station") is sent as
            ' the schema's Station type. The same class without the attribute would be sent with
            ' the name StationRecord, which the Edmx schema does not define.
            If (Not (nameAttribute) Is Nothing) Then
                ' The attribute value becomes the wire name, so a class may be renamed in code as
                ' long as OriginalName keeps the server's name. For example,
                ' OriginalName("Station") gives
                ' "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.Station".
                Return String.Concat("CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.", nameAttribute.OriginalName)
            End If
            ' Without the attribute, the CLR class name is sent unchanged, so it must equal the
            ' EntityType Name in the schema letter for letter.
            Return String.Concat("CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.", clientType.Name)
        End If
        ' Types from any other namespace get no name from this resolver.
        Return Nothing
    End Function
    
    ''' <summary>
    ''' Entry point for lake data. A LINQ Where applied to the returned query becomes a $filter on
    ''' the LakeSamples path under serviceRoot, and the request is sent only when that query is
    ''' enumerated. The property-level OriginalName gives the server's set name next to the CLR
    ''' property name, and both are "LakeSamples" here. Keep them equal to the CreateQuery literal
    ''' inside the getter.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("LakeSamples")>  _
    Public ReadOnly Property LakeSamples() As Global.Microsoft.OData.Client.DataServiceQuery(Of LakeSample)
        Get
            ' Only the first read takes this branch. Later reads skip it, so CreateQuery runs once
            ' per property per context instance.
            If (Me._LakeSamples Is Nothing) Then
                ' "LakeSamples" must match the EntitySet Name in the EDMX, since it forms the
                ' request path. LINQ operators applied to the returned query build new queries, so
                ' the cached root stays unfiltered.
                Me._LakeSamples = MyBase.CreateQuery(Of LakeSample)("LakeSamples")
            End If
            ' Every read returns the same query instance. The cache holds the query definition,
            ' not results, so enumerating it twice sends two requests and can return different
            ' rows if the service data changed in between.
            Return Me._LakeSamples
        End Get
    End Property
    
    ''' <summary>
    ''' RiverSamples is a separate entity set from LakeSamples even though both use StationNo plus
    ''' SampleDate as key, so a query here never returns lake rows. Wire names differ between the
    ''' two types for similar fields, for example NitrogenDisolvedNO3NO2 here against
    ''' NitrogenDissolvedNO3NO2 on LakeSample. Code that handles both types cannot share
    ''' property-name strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("RiverSamples")>  _
    Public ReadOnly Property RiverSamples() As Global.Microsoft.OData.Client.DataServiceQuery(Of RiverSample)
        Get
            ' Built lazily like the other sets. Reading this property sends no request by itself;
            ' the service is contacted only when the query, or a query built from it, is
            ' enumerated or executed.
            If (Me._RiverSamples Is Nothing) Then
                ' "RiverSamples" must match its EntitySet Name. RiverSample carries the same
                ' StationNo plus SampleDate key as LakeSample, but a much longer set of
                ' measurements.
                Me._RiverSamples = MyBase.CreateQuery(Of RiverSample)("RiverSamples")
            End If
            ' Same instance on every read for the life of this context.
            Return Me._RiverSamples
        End Get
    End Property
    
    ''' <summary>
    ''' Inventory rows summarize sampling at a station. SampleCount, the decade counts and the metal
    ''' and pesticide counts are Edm.Int32, and EarliestSample and MostRecentSample are
    ''' Edm.DateTimeOffset. None of these carry Nullable="false", so code reading them must allow
    ''' for missing values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SampleInventories")>  _
    Public ReadOnly Property SampleInventories() As Global.Microsoft.OData.Client.DataServiceQuery(Of SampleInventory)
        Get
            ' First read only. The set name must match the EntitySet Name exactly, including the
            ' plural spelling "SampleInventories".
            If (Me._SampleInventories Is Nothing) Then
                ' "SampleInventories" must match its EntitySet Name. One row exists per StationNo
                ' and SampleMatrixCode pair.
                Me._SampleInventories = MyBase.CreateQuery(Of SampleInventory)("SampleInventories")
            End If
            ' Returns the cached root. Filters built from it do not alter it.
            Return Me._SampleInventories
        End Get
    End Property
    
    ''' <summary>
    ''' Station is the shared target of the model. Its own navigation, StationType, links
    ''' StationTypeCode to StationType.TypeCode and is bound to the StationTypes set. Latitude and
    ''' Longitude are Edm.Decimal and nullable in the schema, so a station may come back without
    ''' coordinates.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Stations")>  _
    Public ReadOnly Property Stations() As Global.Microsoft.OData.Client.DataServiceQuery(Of Station)
        Get
            ' First read only. Because several sets reference Stations, renaming this set in the
            ' schema would need matching changes in every NavigationPropertyBinding that targets
            ' it.
            If (Me._Stations Is Nothing) Then
                ' Stations is the target set for the Station navigation on lake samples, river
                ' samples, inventories and quality records.
                Me._Stations = MyBase.CreateQuery(Of Station)("Stations")
            End If
            ' Returns the cached root query for stations.
            Return Me._Stations
        End Get
    End Property
    
    ''' <summary>
    ''' TypeCode is a non-nullable Edm.Int32 key. Station.StationTypeCode is an Edm.Int32 without
    ''' Nullable="false", so a station with no code has no StationType to expand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("StationTypes")>  _
    Public ReadOnly Property StationTypes() As Global.Microsoft.OData.Client.DataServiceQuery(Of StationType)
        Get
            ' First read only. The set has no NavigationPropertyBinding entries, so no expand is
            ' available on this query.
            If (Me._StationTypes Is Nothing) Then
                ' StationTypes is the target of Station.StationType, which is linked through
                ' StationTypeCode to TypeCode.
                Me._StationTypes = MyBase.CreateQuery(Of StationType)("StationTypes")
            End If
            ' Returns the cached root query for station types.
            Return Me._StationTypes
        End Get
    End Property
    
    ''' <summary>
    ''' A rating row holds a Name, a Description, MinValue and MaxValue as nullable Edm.Int32, a
    ''' WebColor string, and the non-nullable string key Code. A record's rating code properties
    ''' hold values of Code. A rating with Code "X" is therefore reached from any record whose, say,
    ''' MetalsRatingCode is "X".
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatings")>  _
    Public ReadOnly Property WaterQualityRatings() As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRating)
        Get
            ' First read only. All five collection navigations on WaterQualityRating are bound to
            ' WaterQualityRecords, so expands from this query always read from that one set.
            If (Me._WaterQualityRatings Is Nothing) Then
                ' Each WaterQualityRating is reached from WaterQualityRecord through five separate
                ' rating-code properties, one for metals, nutrients, pesticides, bacterial, and
                ' the overall index.
                Me._WaterQualityRatings = MyBase.CreateQuery(Of WaterQualityRating)("WaterQualityRatings")
            End If
            ' Returns the cached root query for ratings.
            Return Me._WaterQualityRatings
        End Get
    End Property
    
    ''' <summary>
    ''' Each record carries four Edm.Decimal index values, for metals, nutrients, bacterial and
    ''' pesticides, and one Edm.Int32 WaterQualityIndex. Each has a string rating code beside it.
    ''' StationName is stored on the record itself as well as on Station, so reading it needs no
    ''' expand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRecords")>  _
    Public ReadOnly Property WaterQualityRecords() As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        Get
            ' First read only. Id is the only non-nullable scalar on WaterQualityRecord; every
            ' other property, including StationNo, may be absent.
            If (Me._WaterQualityRecords Is Nothing) Then
                ' WaterQualityRecords is keyed by the integer Id alone, so several records may
                ' share one StationNo, for example for different periods.
                Me._WaterQualityRecords = MyBase.CreateQuery(Of WaterQualityRecord)("WaterQualityRecords")
            End If
            ' Returns the cached root query for quality records.
            Return Me._WaterQualityRecords
        End Get
    End Property
    
    ''' <summary>
    ''' Queues a new lake sample under the "LakeSamples" set name, which becomes the insert target
    ''' when SaveChanges runs; the entity stays tracked by this context afterwards. The literal must
    ''' match the one in the LakeSamples getter so inserts and reads use the same path. AddObject
    ''' throws if this context already tracks the same object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Sub AddToLakeSamples(ByVal lakeSample As LakeSample)
        ' AddObject only marks the entity as Added in this context; nothing is sent until
        ' SaveChanges. The key is StationNo plus SampleDate, so two new samples with the same
        ' station and date have the same key.
        MyBase.AddObject("LakeSamples", lakeSample)
    End Sub
    
    ''' <summary>
    ''' Same pattern as AddToLakeSamples, for the RiverSamples set. The entity's Station link is not
    ''' set by this call; the relation rests on the StationNo value the caller assigns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Sub AddToRiverSamples(ByVal riverSample As RiverSample)
        ' Only queued as Added until SaveChanges. Like lake samples, the key is StationNo plus
        ' SampleDate.
        MyBase.AddObject("RiverSamples", riverSample)
    End Sub
    
    ''' <summary>
    ''' Queues an inventory row for the "SampleInventories" set. The client does not check here that
    ''' StationNo names an existing Station. Any rejection of such a row can come only from the
    ''' service when SaveChanges sends it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Sub AddToSampleInventories(ByVal sampleInventory As SampleInventory)
        ' Only queued as Added until SaveChanges. The key is StationNo plus SampleMatrixCode, and
        ' SampleMatrixCode must not be null.
        MyBase.AddObject("SampleInventories", sampleInventory)
    End Sub
    
    ''' <summary>
    ''' Queues a new station for the "Stations" set. Samples, inventories and records refer to a
    ''' station only through StationNo, so that value must be final before SaveChanges sends the
    ''' insert. The key forms the entity's address afterwards.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Sub AddToStations(ByVal station As Station)
        ' Only queued as Added until SaveChanges. StationNo is the key and must not be null, and
        ' StationTypeCode should name an existing StationType.TypeCode for the StationType link to
        ' resolve.
        MyBase.AddObject("Stations", station)
    End Sub
    
    ''' <summary>
    ''' Queues a new station type for the "StationTypes" set. Stations refer to it through
    ''' StationTypeCode, which must then hold the same integer as this TypeCode.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Sub AddToStationTypes(ByVal stationType As StationType)
        ' Only queued as Added until SaveChanges. TypeCode is the non-null integer key.
        MyBase.AddObject("StationTypes", stationType)
    End Sub
    
    ''' <summary>
    ''' Queues a new rating for the "WaterQualityRatings" set. Any of a record's five rating code
    ''' properties may refer to its Code, so one rating can serve several rating kinds at once.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Sub AddToWaterQualityRatings(ByVal waterQualityRating As WaterQualityRating)
        ' Only queued as Added until SaveChanges. Code is the non-null string key, and quality
        ' records refer to it through their rating-code properties.
        MyBase.AddObject("WaterQualityRatings", waterQualityRating)
    End Sub
    
    ''' <summary>
    ''' Queues a new quality record for the "WaterQualityRecords" set. Its rating code and StationNo
    ''' properties are plain strings, and nothing in this call checks that they refer to existing
    ''' rows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Sub AddToWaterQualityRecords(ByVal waterQualityRecord As WaterQualityRecord)
        ' Only queued as Added until SaveChanges. Id is the non-null integer key.
        MyBase.AddObject("WaterQualityRecords", waterQualityRecord)
    End Sub
    
    ''' <summary>
    ''' Holds only shared members and is private and MustInherit, so it is never instantiated; the
    ''' parsed model is reachable only through GetInstance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private MustInherit Class GeneratedEdmModel
        
        ''' <summary>
        ''' The schema Namespace here must equal the literal used in ResolveTypeFromName and
        ''' ResolveNameFromType, or types will not map. Property names are the service's wire names
        ''' and must be kept exactly as written, even where LakeSample and RiverSample spell a
        ''' similar field differently (SecchiDiskTranparency and SecchiDiskTransparency). Properties
        ''' without Nullable="false" may be null. Keys: LakeSample and RiverSample use StationNo
        ''' plus SampleDate; SampleInventory uses StationNo plus SampleMatrixCode; Station uses
        ''' StationNo; StationType uses TypeCode; WaterQualityRating uses Code; WaterQualityRecord
        ''' uses Id. The NavigationPropertyBinding entries tie each navigation to the entity set
        ''' that holds its targets.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private Const Edmx As String = "<edmx:Edmx Version=""4.0"" xmlns:edmx=""http://docs.oasis-open.org/odata/ns/edmx"">" &  _
            "  <edmx:DataServices>" &  _
            "    <Schema Namespace=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic"" xmlns=""http://docs." &  _
            "oasis-open.org/odata/ns/edm"">" &  _
            "      <EntityType Name=""LakeSample"">" &  _
            "        <Key>" &  _
            "          <PropertyRef Name=""StationNo"" />" &  _
            "          <PropertyRef Name=""SampleDate"" />" &  _
            "        </Key>" &  _
            "        <Property Name=""SecchiDiskTranparency"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ChlorophyllAll"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PhosphorusTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PhosphorusTotalDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AmmoniaDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AmmoniaTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenNO3NO2"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenDissolvedNO3NO2"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenDissolvedNitrate"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenNitrate"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenNitrite"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenDissolvedNitrite"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenTotalKjeldahl"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""TotalNitrogen"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SpecificConductanceLab"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""TotalDissolvedSolids"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ResidueFilterable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ResidueNonFilterable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PhLab"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AlkalinityTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AlkalinityPhenolphthalein"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""HardnessTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""HardnessTotal2"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Bicarbonate"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BicarbonateLab"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Carbonate"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonateDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ChlorideDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SulphateDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CalciumDissolvedFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CalciumDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""MagnesiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SodiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PotassiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""FluorideDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonDissolvedOrganic"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilicaDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilicaReactive"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilicaReactiveFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Calcium43Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Magnesium25Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonTotalOrganic"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonTotalOrganic2"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""TotalOrganicCarbon"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonTotalInorganic"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""TotalInorganicCarbon"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonDissolvedInorganic"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonDissolvedInorganic2"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""IronExtractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CalciumExtractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""MagnesiumExtractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""StationNo"" Type=""Edm.String"" />" &  _
            "        <Property Name=""SampleDate"" Type=""Edm.DateTimeOffset"" Nullable=""false"" />" &  _
            "        <NavigationProperty Name=""Station"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAw" &  _
            "ic.Station"">" &  _
            "          <ReferentialConstraint Property=""StationNo"" ReferencedProperty=""StationNo"" " &  _
            "/>" &  _
            "        </NavigationProperty>" &  _
            "      </EntityType>" &  _
            "      <EntityType Name=""RiverSample"">" &  _
            "        <Key>" &  _
            "          <PropertyRef Name=""StationNo"" />" &  _
            "          <PropertyRef Name=""SampleDate"" />" &  _
            "        </Key>" &  _
            "        <Property Name=""PH_Field"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PH_Lab"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SpecificConductance_Field"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SpecificConductance_Lab"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SecchiDiskTransparency"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ChlorophyllAll"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PhosphorusTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PhosphorusTotalDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AmmoniaDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AmmoniaTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenNO3NO2"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenDisolvedNO3NO2"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenDissolvedNitrate"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenNitrate"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenNitrite"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenDissolvedNitrite"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NitrogenTotalKjeldahl"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""TotalNitrogen"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""TotalDissolvedSolids"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ResidueFilterable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ResidueNonFilterable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AlkalinityTotalCaCO3"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AlkalinityPhenoLphthalein"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ChlorideDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SulphateDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CalciumDissolvedFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CalciumDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""MagnesiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SodiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PotassiumDissolvedFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""FluorideDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonDissolvedOrganic"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Aluminum27Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AluminumDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""AluminumDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ArsenicTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ArsenicTotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Arsenic75Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ArsenicDissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Arsenic75Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilicaDisolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilicaReactive"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilicaReactiveFiltered"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Temperature"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""OxgenDissolvedFieldMeter"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""OxgenDissolvedWinkler"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Turbidity"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ColourTrue"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ColiformsFecal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""EscherichiaColi"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Silver107TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilverTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilverTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Silver107Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilverExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilverExractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Silver107Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilverDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SilverDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Cadmium114TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CadmiumTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CadmiumTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Cadmium114Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CadmiumExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CadmiumExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Cadmium111Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Cadmium114Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CadmiumDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CadmiumDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Cobalt59TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CobaltTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CobaltTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Cobalt59Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CobaltExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CobaltExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Cobalt59Dissovled"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CobaltDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CobaltDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Copper63TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Copper65TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CopperTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CopperTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Copper65Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Copper63Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CopperExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CopperExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Copper65Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Copper63Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CopperDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CopperDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead206TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead207TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead208TotalRecocerable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""LeadTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""LeadTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead206Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead207Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead208Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""LeadExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""LeadExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead206Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead207Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Lead208Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""LeadDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""LeadDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Manganese55TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ManganeseTotalUgl"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ManganeseTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Manganese55Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ManganeseExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ManganeseExtratableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Manganese55Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ManganeseDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ManganeseDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""MercuryTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Nickel60TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NickelTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NickelTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Nickel60Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NickelExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NickelExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Nickel60Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NickelDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NickelDIssolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Selenium77TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Selenium82TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SeleniumTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SeleniumTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Selenium77Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Selenium82Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SeleniumExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SeleniumExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Selenium77Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Selenium82Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SeleniumDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""SeleniumDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Zinc66TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Zinc68TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ZincTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ZincTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Zinc66Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Zince68Extractable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ZincExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ZincExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Zinc66Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Zinc68Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ZincDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ZincDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ArsenicTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ArsenicDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ArsenicExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""ArsenicExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Boron10TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Boron11TotalRecoverable"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BoronTotalUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BoronTotalMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Boron10ExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Boron11ExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BoronExtractableUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BoronExtractableMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Boron10Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Boron11Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BoronDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BoronDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CyanideTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Cyanide"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Iron54Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Iron57Dissolved"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""IronDissolvedUgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""IronDissolvedMgL"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""HardnessTotal"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""HardnessTotal2"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Bicarbonate"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BicarbonateLab"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Carbonate"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""CarbonateLab"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""StationNo"" Type=""Edm.String"" />" &  _
            "        <Property Name=""SampleDate"" Type=""Edm.DateTimeOffset"" Nullable=""false"" />" &  _
            "        <NavigationProperty Name=""Station"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAw" &  _
            "ic.Station"">" &  _
            "          <ReferentialConstraint Property=""StationNo"" ReferencedProperty=""StationNo"" " &  _
            "/>" &  _
            "        </NavigationProperty>" &  _
            "      </EntityType>" &  _
            "      <EntityType Name=""SampleInventory"">" &  _
            "        <Key>" &  _
            "          <PropertyRef Name=""StationNo"" />" &  _
            "          <PropertyRef Name=""SampleMatrixCode"" />" &  _
            "        </Key>" &  _
            "        <Property Name=""SampleMatrix"" Type=""Edm.String"" />" &  _
            "        <Property Name=""SampleClassIndicator"" Type=""Edm.String"" />" &  _
            "        <Property Name=""AgencyCode"" Type=""Edm.String"" />" &  _
            "        <Property Name=""SampleCount"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""EarliestSample"" Type=""Edm.DateTimeOffset"" />" &  _
            "        <Property Name=""MostRecentSample"" Type=""Edm.DateTimeOffset"" />" &  _
            "        <Property Name=""PriorSeventies"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""Seventies"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""Eighties"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""Nineties"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""TwoThousands"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""NoMetals"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""Metals"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""Pesticides"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""NoPesticides"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""StationNo"" Type=""Edm.String"" />" &  _
            "        <Property Name=""SampleMatrixCode"" Type=""Edm.String"" Nullable=""false"" />" &  _
            "        <NavigationProperty Name=""Station"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAw" &  _
            "ic.Station"">" &  _
            "          <ReferentialConstraint Property=""StationNo"" ReferencedProperty=""StationNo"" " &  _
            "/>" &  _
            "        </NavigationProperty>" &  _
            "      </EntityType>" &  _
            "      <EntityType Name=""Station"">" &  _
            "        <Key>" &  _
            "          <PropertyRef Name=""StationNo"" />" &  _
            "        </Key>" &  _
            "        <Property Name=""StationName"" Type=""Edm.String"" />" &  _
            "        <Property Name=""StationTypeCode"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""Location"" Type=""Edm.String"" />" &  _
            "        <Property Name=""Latitude"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""Longitude"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""RiverSubBasinCode"" Type=""Edm.String"" />" &  _
            "        <Property Name=""BasinName"" Type=""Edm.String"" />" &  _
            "        <Property Name=""StationNo"" Type=""Edm.String"" Nullable=""false"" />" &  _
            "        <NavigationProperty Name=""StationType"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualit" &  _
            "yAwic.StationType"">" &  _
            "          <ReferentialConstraint Property=""StationTypeCode"" ReferencedProperty=""TypeCo" &  _
            "de"" />" &  _
            "        </NavigationProperty>" &  _
            "      </EntityType>" &  _
            "      <EntityType Name=""StationType"">" &  _
            "        <Key>" &  _
            "          <PropertyRef Name=""TypeCode"" />" &  _
            "        </Key>" &  _
            "        <Property Name=""Name"" Type=""Edm.String"" />" &  _
            "        <Property Name=""TypeCode"" Type=""Edm.Int32"" Nullable=""false"" />" &  _
            "      </EntityType>" &  _
            "      <EntityType Name=""WaterQualityRating"">" &  _
            "        <Key>" &  _
            "          <PropertyRef Name=""Code"" />" &  _
            "        </Key>" &  _
            "        <Property Name=""Name"" Type=""Edm.String"" />" &  _
            "        <Property Name=""Description"" Type=""Edm.String"" />" &  _
            "        <Property Name=""MinValue"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""MaxValue"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""WebColor"" Type=""Edm.String"" />" &  _
            "        <Property Name=""Code"" Type=""Edm.String"" Nullable=""false"" />" &  _
            "        <NavigationProperty Name=""WaterQualityBacterialRatings"" Type=""Collection(" &  _
            "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.WaterQualityRecord)"" />" &  _
            "        <NavigationProperty Name=""WaterQualityNutrientsRatings"" Type=""Collection(" &  _
            "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.WaterQualityRecord)"" />" &  _
            "        <NavigationProperty Name=""WaterQualityPesticidesRatings"" Type=""Collection(CaltaTo." &  _
            "RALNEZA.EDW.Services.WaterQualityAwic.WaterQualityRecord)"" />" &  _
            "        <NavigationProperty Name=""WaterQualityMetalsRatings"" Type=""Collection(" &  _
            "CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic.WaterQualityRecord)"" />" &  _
            "        <NavigationProperty Name=""WaterQualityRatings"" Type=""Collection(CaltaTo.RALNEZA.EDW." &  _
            "Services.WaterQualityAwic.WaterQualityRecord)"" />" &  _
            "      </EntityType>" &  _
            "      <EntityType Name=""WaterQualityRecord"">" &  _
            "        <Key>" &  _
            "          <PropertyRef Name=""Id"" />" &  _
            "        </Key>" &  _
            "        <Property Name=""StationNo"" Type=""Edm.String"" />" &  _
            "        <Property Name=""StationName"" Type=""Edm.String"" />" &  _
            "        <Property Name=""PeriodStartYear"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""PeriodEndYear"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""Period"" Type=""Edm.String"" />" &  _
            "        <Property Name=""PeriodAbbreviation"" Type=""Edm.String"" />" &  _
            "        <Property Name=""MetalsIndex"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""NutrientsIndex"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""BacterialIndex"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""PesticidesIndex"" Type=""Edm.Decimal"" />" &  _
            "        <Property Name=""WaterQualityIndex"" Type=""Edm.Int32"" />" &  _
            "        <Property Name=""MetalsRatingCode"" Type=""Edm.String"" />" &  _
            "        <Property Name=""NutrientsRatingCode"" Type=""Edm.String"" />" &  _
            "        <Property Name=""BacterialRatingCode"" Type=""Edm.String"" />" &  _
            "        <Property Name=""PesticidesRatingCode"" Type=""Edm.String"" />" &  _
            "        <Property Name=""WaterQualityIndexRatingCode"" Type=""Edm.String"" />" &  _
            "        <Property Name=""Id"" Type=""Edm.Int32"" Nullable=""false"" />" &  _
            "        <NavigationProperty Name=""Station"" Type=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAw" &  _
            "ic.Station"">" &  _
            "          <ReferentialConstraint Property=""StationNo"" ReferencedProperty=""StationNo"" " &  _
            "/>" &  _
            "        </NavigationProperty>" &  _
            "        <NavigationProperty Name=""WaterQualityRatingMetals"" Type=""CaltaTo.RALNEZA.EDW.Service" &  _
            "s.WaterQualityAwic.WaterQualityRating"">" &  _
            "          <ReferentialConstraint Property=""MetalsRatingCode"" ReferencedProperty=""Code"" " &  _
            "/>" &  _
            "        </NavigationProperty>" &  _
            "        <NavigationProperty Name=""WaterQualityRatingNutrients"" Type=""CaltaTo.RALNEZA.EDW.Serv" &  _
            "ices.WaterQualityAwic.WaterQualityRating"">" &  _
            "          <ReferentialConstraint Property=""NutrientsRatingCode"" ReferencedProperty=""Code" &  _
            """ />" &  _
            "        </NavigationProperty>" &  _
            "        <NavigationProperty Name=""WaterQualityRatingPesticides"" Type=""CaltaTo.RALNEZA.EDW.Ser" &  _
            "vices.WaterQualityAwic.WaterQualityRating"">" &  _
            "          <ReferentialConstraint Property=""PesticidesRatingCode"" ReferencedProperty=""Cod" &  _
            "e"" />" &  _
            "        </NavigationProperty>" &  _
            "        <NavigationProperty Name=""WaterQualityRatingBacterial"" Type=""CaltaTo.RALNEZA.EDW.Servi" &  _
            "ces.WaterQualityAwic.WaterQualityRating"">" &  _
            "          <ReferentialConstraint Property=""BacterialRatingCode"" ReferencedProperty=""Code" &  _
            """ />" &  _
            "        </NavigationProperty>" &  _
            "        <NavigationProperty Name=""WaterQualityRating"" Type=""CaltaTo.RALNEZA.EDW.Services.Water" &  _
            "QualityAwic.WaterQualityRating"">" &  _
            "          <ReferentialConstraint Property=""WaterQualityIndexRatingCode"" ReferencedPropert" &  _
            "y=""Code"" />" &  _
            "        </NavigationProperty>" &  _
            "      </EntityType>" &  _
            "      <EntityContainer Name=""WaterQualityAwicDataset"">" &  _
            "        <EntitySet Name=""LakeSamples"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAw" &  _
            "ic.LakeSample"">" &  _
            "          <NavigationPropertyBinding Path=""Station"" Target=""Stations"" />" &  _
            "        </EntitySet>" &  _
            "        <EntitySet Name=""RiverSamples"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualityA" &  _
            "wic.RiverSample"">" &  _
            "          <NavigationPropertyBinding Path=""Station"" Target=""Stations"" />" &  _
            "        </EntitySet>" &  _
            "        <EntitySet Name=""SampleInventories"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQual" &  _
            "ityAwic.SampleInventory"">" &  _
            "          <NavigationPropertyBinding Path=""Station"" Target=""Stations"" />" &  _
            "        </EntitySet>" &  _
            "        <EntitySet Name=""Stations"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAwic." &  _
            "Station"">" &  _
            "          <NavigationPropertyBinding Path=""StationType"" Target=""StationTypes"" />" &  _
            "        </EntitySet>" &  _
            "        <EntitySet Name=""StationTypes"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQualityAw" &  _
            "ic.StationType"" />" &  _
            "        <EntitySet Name=""WaterQualityRatings"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQ" &  _
            "ualityAwic.WaterQualityRating"">" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityBacterialRatings"" Target=""WaterQu" &  _
            "alityRecords"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityNutrientsRatings"" Target=""WaterQu" &  _
            "alityRecords"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityPesticidesRatings"" Target=""WaterQu" &  _
            "alityRecords"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityMetalsRatings"" Target=""WaterQualit" &  _
            "yRecords"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityRatings"" Target=""WaterQualityRecor" &  _
            "ds"" />" &  _
            "        </EntitySet>" &  _
            "        <EntitySet Name=""WaterQualityRecords"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterQ" &  _
            "ualityAwic.WaterQualityRecord"">" &  _
            "          <NavigationPropertyBinding Path=""Station"" Target=""Stations"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityRatingMetals"" Target=""WaterQualit" &  _
            "yRatings"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityRatingNutrients"" Target=""WaterQua" &  _
            "lityRatings"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityRatingPesticides"" Target=""WaterQu" &  _
            "alityRatings"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityRatingBacterial"" Target=""WaterQua" &  _
            "lityRatings"" />" &  _
            "          <NavigationPropertyBinding Path=""WaterQualityRating"" Target=""WaterQualityRatin" &  _
            "gs"" />" &  _
            "        </EntitySet>" &  _
            "      </EntityContainer>" &  _
            "    </Schema>" &  _
            "  </edmx:DataServices>" &  _
            "</edmx:Edmx>"
        
        ''' <summary>
        ''' A shared field initializer, so the EDMX is parsed once per application domain, on first
        ''' use of GeneratedEdmModel. If parsing throws, the failure surfaces as a
        ''' TypeInitializationException, and every later access to the class fails the same way.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private Shared ParsedModel As Global.Microsoft.OData.Edm.IEdmModel = GeneratedEdmModel.LoadModelFromString
        
        ''' <summary>
        ''' The first call runs the GeneratedEdmModel type initializer, which parses the Edmx. Every
        ''' later call, from any context instance, returns that same IEdmModel reference without
        ''' parsing again. A failed first parse makes this call throw every time.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Shared Function GetInstance() As Global.Microsoft.OData.Edm.IEdmModel
            ' Hands out the one shared model. Its signature fits the LoadServiceModel delegate
            ' assigned in the constructor.
            Return GeneratedEdmModel.ParsedModel
        End Function
        
        ''' <summary>
        ''' Produces the model that the ParsedModel initializer stores. It is the only place the
        ''' Edmx text is turned into an IEdmModel. EdmxReader.Parse throws if the text is not valid
        ''' EDMX, and that exception propagates out of the type initializer.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private Shared Function LoadModelFromString() As Global.Microsoft.OData.Edm.IEdmModel
            ' The reader is created before the Try block. If CreateXmlReader itself throws, there
            ' is no reader to dispose and the Finally block never runs.
            Dim reader As Global.System.Xml.XmlReader = GeneratedEdmModel.CreateXmlReader(GeneratedEdmModel.Edmx)
            ' The Finally block disposes the reader whether Parse succeeds or throws, and a parse
            ' error still propagates to the caller.
            Try 
                ' Parse reads the whole document and returns the built model. A Return inside Try
                ' still runs the Finally block before control leaves the function.
                Return Global.Microsoft.OData.Edm.Csdl.EdmxReader.Parse(reader)
            Finally
                ' Runs on both the success and the failure path, so the reader is released whether
                ' or not Parse returns a model.
                CType(reader,Global.System.IDisposable).Dispose
            End Try
        End Function
        
        ''' <summary>
        ''' Wraps the constant in a StringReader and opens it with default XmlReader settings.
        ''' Called only from LoadModelFromString, which takes ownership of the returned reader and
        ''' disposes it.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private Shared Function CreateXmlReader(ByVal edmxToParse As String) As Global.System.Xml.XmlReader
            ' Reads the EDMX from the in-memory string, so building the model touches no file and
            ' no network.
            Return Global.System.Xml.XmlReader.Create(New Global.System.IO.StringReader(edmxToParse))
        End Function
    End Class
End Class
End Namespace
