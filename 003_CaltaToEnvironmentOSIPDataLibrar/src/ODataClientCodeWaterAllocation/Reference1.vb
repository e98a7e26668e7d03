' Defines a typed client for an OData V4 service that exposes one entity set of annual diversion
' records. The WaterAllocationsDataset context is built from a service root URI. It maps client
' types to server type names in both directions, and it supplies a schema model parsed from an
' embedded EDMX string so that payloads can be read and written as JSON. Its AnnualDiversions
' query and AddToAnnualDiversions method are the entry points for reading and inserting
' AnnualDiversion entities, whose setters raise PropertyChanged. The ByKey extensions turn that
' query into an AnnualDiversionSingle that addresses one entity by its integer Key.
Imports Microsoft.OData.Client
Imports System.ComponentModel

Namespace ODataClientCodeWaterAllocation
    
    '''<summary>
    '''There are no comments for WaterAllocationsDataset in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("WaterAllocationsDataset")>  _
    Public Class WaterAllocationsDataset
        Inherits Global.Microsoft.OData.Client.DataServiceContext
        
        '''<summary>
        '''Initialize a new WaterAllocationsDataset object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            ' Pins the protocol to OData V4, and the resolver delegates are assigned next, before
            ' any query can be created, so that every request and materialization on this context
            ' uses them.
            MyBase.New(serviceRoot, Global.Microsoft.OData.Client.ODataProtocolVersion.V4)
            Me.ResolveName = AddressOf Me.ResolveNameFromType
            Me.ResolveType = AddressOf Me.ResolveTypeFromName
            ' The model loader is assigned before UseJson, so the JSON format can consult the
            ' embedded schema; every context gets the same shared parsed model.
            Me.Format.LoadServiceModel = AddressOf GeneratedEdmModel.GetInstance
            Me.Format.UseJson
        End Sub
        
        ''' <summary>
        ''' Cuts the last "ODataClientCodeWaterAllocation" segment, and everything after it, from
        ''' this class's namespace, which keeps only the prefix. For a namespace
        ''' "A.B.ODataClientCodeWaterAllocation" the result is "A.B.", and appending the segment
        ''' again rebuilds the full client namespace that both resolvers compare against. If the
        ''' namespace lacked that segment, LastIndexOf would return -1 and Remove would throw while
        ''' the type initializes.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private Shared ROOTNAMESPACE As String = GetType(WaterAllocationsDataset).Namespace.Remove(GetType(WaterAllocationsDataset).Namespace.LastIndexOf("ODataClientCodeWaterAllocation"))
        
        ''' <summary>
        ''' Maps a server type name read from a payload to a client type. DefaultResolveType swaps
        ''' the server schema namespace prefix for the client namespace and looks the type up, so
        ''' the schema's AnnualDiversion name resolves to the AnnualDiversion class here. Names
        ''' outside the schema namespace, or names with no matching class, give Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
            Dim resolvedType As Global.System.Type = Me.DefaultResolveType(typeName, "CaltaTo.RALNEZA.EDW.Services.WaterAllocations", Global.CaltaTo.Environment.OSIP.DataLibrary.Data.ODataClientCodeWaterAllocation.WaterAllocationsDataset.ROOTNAMESPACE & "ODataClientCodeWaterAllocation")
            If (Not (resolvedType) Is Nothing) Then
                Return resolvedType
            End If
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Works as the inverse of ResolveTypeFromName and is used when writing requests. Only
        ''' classes whose namespace equals the client namespace, compared ignoring case, get a
        ''' server name; every other type returns Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
            ' SingleOrDefault gives Nothing when the class has no OriginalName attribute, and the
            ' true flag also looks for the attribute on base classes.
            Dim originalNameAttribute As Global.Microsoft.OData.Client.OriginalNameAttribute = CType(Global.System.Linq.Enumerable.SingleOrDefault(Of Object)(Global.Microsoft.OData.Client.Utility.GetCustomAttributes(clientType, GetType(Global.Microsoft.OData.Client.OriginalNameAttribute), true)),Global.Microsoft.OData.Client.OriginalNameAttribute)
            If clientType.Namespace.Equals(Global.CaltaTo.Environment.OSIP.DataLibrary.Data.ODataClientCodeWaterAllocation.WaterAllocationsDataset.ROOTNAMESPACE & "ODataClientCodeWaterAllocation", Global.System.StringComparison.OrdinalIgnoreCase) Then
                If (Not (originalNameAttribute) Is Nothing) Then
                    ' OriginalName takes precedence over the class name, so a renamed client class
                    ' still maps to the server's type name. For example, AnnualDiversion becomes
                    ' "CaltaTo.RALNEZA.EDW.Services.WaterAllocations.AnnualDiversion".
                    Return "CaltaTo.RALNEZA.EDW.Services.WaterAllocations." & originalNameAttribute.OriginalName
                End If
                ' Without an OriginalName attribute the plain class name is used, so renaming such
                ' a class would change the type name sent to the service.
                Return "CaltaTo.RALNEZA.EDW.Services.WaterAllocations."&clientType.Name
            End If
            Return Nothing
        End Function
        
        '''<summary>
        '''There are no comments for AnnualDiversions in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("AnnualDiversions")>  _
        Public ReadOnly Property AnnualDiversions() As Global.Microsoft.OData.Client.DataServiceQuery(Of AnnualDiversion)
            Get
                ' The query object is created on first access and then cached, so every read
                ' returns the same root DataServiceQuery; LINQ operators applied to it build new
                ' queries and leave this one unchanged.
                If (Me._AnnualDiversions Is Nothing) Then
                    ' The string must match the EntitySet name in the embedded schema, because it
                    ' becomes the resource segment under the service root.
                    Me._AnnualDiversions = MyBase.CreateQuery(Of AnnualDiversion)("AnnualDiversions")
                End If
                Return Me._AnnualDiversions
            End Get
        End Property
        
        ''' <summary>
        ''' Backing cache for AnnualDiversions, which stays Nothing until the property is first
        ''' read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _AnnualDiversions As Global.Microsoft.OData.Client.DataServiceQuery(Of AnnualDiversion)
        
        '''<summary>
        '''There are no comments for AnnualDiversions in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Sub AddToAnnualDiversions(ByVal annualDiversion As AnnualDiversion)
            ' Only starts tracking the entity as added to the AnnualDiversions set; nothing
            ' reaches the service until SaveChanges is called on this same context.
            MyBase.AddObject("AnnualDiversions", annualDiversion)
        End Sub
        
        ''' <summary>
        ''' Hosts the service schema as shared state. It has only shared members and is MustInherit,
        ''' so it is never instantiated and exists to hand one parsed model to the context
        ''' constructor.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private MustInherit Class GeneratedEdmModel
            
            ''' <summary>
            ''' This CSDL document describes one entity type with an Int32 key named Key, two more
            ''' non-nullable Int32 properties and four nullable decimals, plus a container holding
            ''' the AnnualDiversions set. The names here must agree with the entity set string and
            ''' the OriginalName attributes on the client classes.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Private Const Edmx As String = "<edmx:Edmx Version=""4.0"" xmlns:edmx=""http://docs.oasis-open.org/odata/ns/edmx"">  <edmx:DataServices>    <Schema Namespace=""CaltaTo.RALNEZA.EDW.Services.WaterAllocations"" xmlns=""http://docs.oasis-open.org/odata/ns/edm"">      <EntityType Name=""AnnualDiversion"">        <Key>          <PropertyRef Name=""Key"" />        </Key>        <Property Name=""Key"" Type=""Edm.Int32"" Nullable=""false"" />        <Property Name=""Year"" Type=""Edm.Int32"" Nullable=""false"" />        <Property Name=""ApprovalId"" Type=""Edm.Int32"" Nullable=""false"" />        <Property Name=""ConsumptiveUse"" Type=""Edm.Decimal"" />        <Property Name=""ReturnFlow"" Type=""Edm.Decimal"" />        <Property Name=""Losses"" Type=""Edm.Decimal"" />        <Property Name=""MaxAnnualDiversion"" Type=""Edm.Decimal"" />      </EntityType>      <EntityContainer Name=""WaterAllocationsDataset"">        <EntitySet Name=""AnnualDiversions"" EntityType=""CaltaTo.RALNEZA.EDW.Services.WaterAllocations.AnnualDiversion"" />      </EntityContainer>    </Schema>  </edmx:DataServices></edmx:Edmx>"
            
            ''' <summary>
            ''' Parsed once, when the class is first touched, so a malformed Edmx string would fail
            ''' at that first GetInstance call, wrapped in a TypeInitializationException.
            ''' </summary>
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Private Shared ParsedModel As Global.Microsoft.OData.Edm.IEdmModel = LoadModelFromString
            
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Public Shared Function GetInstance() As Global.Microsoft.OData.Edm.IEdmModel
                ' Returns the same model instance on every call, however many contexts are
                ' created.
                Return GeneratedEdmModel.ParsedModel
            End Function
            
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Private Shared Function LoadModelFromString() As Global.Microsoft.OData.Edm.IEdmModel
                Dim reader As Global.System.Xml.XmlReader = CreateXmlReader(GeneratedEdmModel.Edmx)
                ' The Finally block disposes the reader whether parsing succeeds or throws.
                Try 
                    Return Global.Microsoft.OData.Edm.Csdl.EdmxReader.Parse(reader)
                Finally
                    CType(reader,Global.System.IDisposable).Dispose
                End Try
            End Function
            
            <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
            Private Shared Function CreateXmlReader(ByVal edmxToParse As String) As Global.System.Xml.XmlReader
                ' The StringReader feeds the EDMX text to an XmlReader created with default
                ' settings.
                Return Global.System.Xml.XmlReader.Create(New Global.System.IO.StringReader(edmxToParse))
            End Function
        End Class
    End Class
    
    '''<summary>
    '''There are no comments for AnnualDiversionSingle in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.OriginalNameAttribute("AnnualDiversionSingle")>  _
    Public Class AnnualDiversionSingle
        Inherits Global.Microsoft.OData.Client.DataServiceQuerySingle(Of AnnualDiversion)
        
        '''<summary>
        '''Initialize a new AnnualDiversionSingle object.
        '''</summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            ' Forwards unchanged to DataServiceQuerySingle; the path is a resource path for one
            ' entity, such as the one ByKey builds.
            MyBase.New(context, path)
        End Sub
        
        '''<summary>
        '''Initialize a new AnnualDiversionSingle object.
        '''</summary>
        Public Sub New(ByVal context As Global.Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            ' Passes through the isComposable flag, which the base query keeps alongside the
            ' context and path.
            MyBase.New(context, path, isComposable)
        End Sub
        
        '''<summary>
        '''Initialize a new AnnualDiversionSingle object.
        '''</summary>
        Public Sub New(ByVal query As Global.Microsoft.OData.Client.DataServiceQuerySingle(Of AnnualDiversion))
            ' Wraps an existing single-entity query over AnnualDiversion in this typed class.
            MyBase.New(query)
        End Sub
    End Class
    
    '''<summary>
    '''There are no comments for CaltaTo.RALNEZA.EDW.Services.WaterAllocations.AnnualDiversion in the schema.
    '''</summary>
    <Global.Microsoft.OData.Client.KeyAttribute("Key"),  _
     Global.Microsoft.OData.Client.EntitySetAttribute("AnnualDiversions"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("AnnualDiversion")>  _
    Public Class AnnualDiversion
        Inherits Global.Microsoft.OData.Client.BaseEntityType
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        '''<summary>
        '''Create a new AnnualDiversion object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Shared Function CreateAnnualDiversion(ByVal key As Integer, ByVal year As Integer, ByVal approvalId As Integer) As AnnualDiversion
            ' Sets only the three properties the schema marks non-nullable; the four decimal
            ' properties stay Nothing until they are assigned. Each assignment goes through a
            ' setter and so calls OnPropertyChanged, although nothing can be subscribed yet on a
            ' new object.
            Dim newAnnualDiversion As AnnualDiversion = New AnnualDiversion()
            newAnnualDiversion.Key = key
            newAnnualDiversion.Year = year
            newAnnualDiversion.ApprovalId = approvalId
            Return newAnnualDiversion
        End Function
        
        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Key")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                ' Every assignment raises PropertyChanged, even when the value is unchanged, so
                ' any listener tracking changes sees each write.
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Key As Integer
        
        '''<summary>
        '''There are no comments for Property Year in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Year")>  _
        Public Property Year() As Integer
            Get
                ' Like every other setter here, this stores the value first and then raises the
                ' event, so handlers read the new value.
                Return Me._Year
            End Get
            Set
                Me._Year = value
                Me.OnPropertyChanged("Year")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Year As Integer
        
        '''<summary>
        '''There are no comments for Property ApprovalId in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("ApprovalId")>  _
        Public Property ApprovalId() As Integer
            Get
                Return Me._ApprovalId
            End Get
            Set
                Me._ApprovalId = value
                Me.OnPropertyChanged("ApprovalId")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _ApprovalId As Integer
        
        '''<summary>
        '''There are no comments for Property ConsumptiveUse in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("ConsumptiveUse")>  _
        Public Property ConsumptiveUse() As Global.System.Nullable(Of Decimal)
            Get
                ' Nothing here means the service sent no value for this decimal, which the schema
                ' allows; the same holds for ReturnFlow, Losses and MaxAnnualDiversion.
                Return Me._ConsumptiveUse
            End Get
            Set
                Me._ConsumptiveUse = value
                Me.OnPropertyChanged("ConsumptiveUse")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _ConsumptiveUse As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property ReturnFlow in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("ReturnFlow")>  _
        Public Property ReturnFlow() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._ReturnFlow
            End Get
            Set
                Me._ReturnFlow = value
                Me.OnPropertyChanged("ReturnFlow")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _ReturnFlow As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Losses in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("Losses")>  _
        Public Property Losses() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Losses
            End Get
            Set
                Me._Losses = value
                Me.OnPropertyChanged("Losses")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Losses As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property MaxAnnualDiversion in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.Microsoft.OData.Client.OriginalNameAttribute("MaxAnnualDiversion")>  _
        Public Property MaxAnnualDiversion() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._MaxAnnualDiversion
            End Get
            Set
                Me._MaxAnnualDiversion = value
                Me.OnPropertyChanged("MaxAnnualDiversion")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _MaxAnnualDiversion As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' EditorBrowsable hides the event from IntelliSense, but it is still raised by all seven
        ''' property setters.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Never)>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is the hidden field that Visual Basic declares for the event;
            ' checking it first skips building the event arguments when no handler is attached.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Extensions on the AnnualDiversions query that address one entity by its key without sending
    ''' any request themselves.
    ''' </summary>
    Public Module ExtensionMethods
        
        '''<summary>
        '''There are no comments for CaltaTo.RALNEZA.EDW.Services.WaterAllocations.AnnualDiversion in the schema.
        '''</summary>
        <Global.System.Runtime.CompilerServices.ExtensionAttribute()>  _
        Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of AnnualDiversion), ByVal keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As AnnualDiversionSingle
            ' GetKeyString formats the dictionary values as the URL key text, and GetKeyPath
            ' appends it to the query's path, so {"Key": 42} addresses AnnualDiversions(42). The
            ' dictionary's names must match the schema key, which here is "Key".
            Return New AnnualDiversionSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function
        
        '''<summary>
        '''There are no comments for CaltaTo.RALNEZA.EDW.Services.WaterAllocations.AnnualDiversion in the schema.
        '''</summary>
        <Global.System.Runtime.CompilerServices.ExtensionAttribute()>  _
        Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of AnnualDiversion), ByVal key As Integer) As AnnualDiversionSingle
            ' Wraps the integer in a one-entry dictionary under the schema key name and then
            ' follows the same path as the dictionary overload, so ByKey(7) addresses
            ' AnnualDiversions(7).
            Dim keys As Global.System.Collections.Generic.Dictionary(Of String, Object) = New Global.System.Collections.Generic.Dictionary(Of String, Object)
            keys.Add("Key", key)
            Return New AnnualDiversionSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function
    End Module
End Namespace
