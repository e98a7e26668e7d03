' Provides the client context for an enforcement data service together with its Classification
' entity. EnforcementsEntities derives from DataServiceContext, and its constructor takes the
' service root URI. The constructor also installs two resolver callbacks that translate between
' server type names of the form "EnforcementsModel.X" and client classes in this assembly's
' Enforcements namespace. Classifications and Enforcements hand out query roots for the two entity
' sets, created on first use and then reused. The AddTo methods queue new entities on the context
' for a later save, and Classification reports each property change through PropertyChanged.
Option Strict On
Option Explicit On


Namespace Enforcements


    '''<summary>
    '''There are no comments for EnforcementsEntities in the schema.
    '''</summary>
    Public Class EnforcementsEntities
        Inherits Global.System.Data.Services.Client.DataServiceContext
        
        ''' <summary>
        ''' Both query fields start as Nothing and are filled on first access of the matching
        ''' property, so one context holds at most one root query per entity set.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Classifications As Global.System.Data.Services.Client.DataServiceQuery(Of Classification)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Enforcements As Global.System.Data.Services.Client.DataServiceQuery(Of Enforcement)
        
        ''' <summary>
        ''' Removes everything from the last "Enforcements" on. For example,
        ''' "CaltaTo.Environment.OSIP.DataLibrary.Data.Enforcements" becomes
        ''' "CaltaTo.Environment.OSIP.DataLibrary.Data.", trailing dot kept. If the namespace no
        ''' longer contains "Enforcements", LastIndexOf gives -1 and Remove throws while the type
        ''' initializes.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private Shared ROOTNAMESPACE As String = GetType(EnforcementsEntities).Namespace.Remove(GetType(EnforcementsEntities).Namespace.LastIndexOf("Enforcements"))
        
        ''' <summary>
        ''' The resolvers are installed here so they apply to every later query and save.
        ''' ResolveType maps type names in responses to these classes, and ResolveName names these
        ''' classes when entities are sent to the service.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            MyBase.New(serviceRoot)
            Me.ResolveName = New Global.System.Func(Of Global.System.Type, String)(AddressOf Me.ResolveNameFromType)
            Me.ResolveType = New Global.System.Func(Of String, Global.System.Type)(AddressOf Me.ResolveTypeFromName)
        End Sub
        
        ''' <summary>
        ''' Maps a server type name to a client type. For example,
        ''' "EnforcementsModel.Classification" passes the case-insensitive prefix test, and
        ''' Substring(17) removes exactly the 17 characters of "EnforcementsModel", leaving
        ''' ".Classification". That remainder is appended to the root namespace plus "Enforcements"
        ''' and looked up in this assembly. Names with any other prefix return Nothing, and the
        ''' False argument makes an unknown class name return Nothing instead of throwing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
            If typeName.StartsWith("EnforcementsModel", Global.System.StringComparison.OrdinalIgnoreCase) Then
                Return Me.GetType().Assembly.GetType(String.Concat((ROOTNAMESPACE & "Enforcements"), typeName.Substring(17)), False)
            End If
            Return Nothing
        End Function
        
        ''' <summary>
        ''' This is the inverse of ResolveTypeFromName. A class whose namespace equals the root
        ''' namespace plus "Enforcements", ignoring case, becomes "EnforcementsModel." plus its
        ''' class name, so Classification becomes "EnforcementsModel.Classification". Classes in any
        ''' other namespace, including deeper sub-namespaces, get Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
            If clientType.Namespace.Equals((ROOTNAMESPACE & "Enforcements"), Global.System.StringComparison.OrdinalIgnoreCase) Then
                Return ("EnforcementsModel." & clientType.Name)
            End If
            Return Nothing
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Classifications() As Global.System.Data.Services.Client.DataServiceQuery(Of Classification)
            Get
                ' CreateQuery only builds a query for the "Classifications" set, and no request is
                ' sent until the query is enumerated or executed. LINQ operators applied to the
                ' returned object produce new queries, so caching this root does not carry one
                ' caller's filters into another's.
                If (Me._Classifications Is Nothing) Then
                    Me._Classifications = MyBase.CreateQuery(Of Classification)("Classifications")
                End If
                Return Me._Classifications
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Enforcements() As Global.System.Data.Services.Client.DataServiceQuery(Of Enforcement)
            Get
                ' This uses the same lazy pattern for the "Enforcements" set; the string must
                ' match the set name the service exposes.
                If (Me._Enforcements Is Nothing) Then
                    Me._Enforcements = MyBase.CreateQuery(Of Enforcement)("Enforcements")
                End If
                Return Me._Enforcements
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToClassifications(ByVal classification As Classification)
            ' AddObject starts tracking the entity as added under the "Classifications" set, and
            ' nothing reaches the service until SaveChanges is called on this context.
            MyBase.AddObject("Classifications", classification)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToEnforcements(ByVal enforcement As Enforcement)
            ' This works like AddToClassifications, but for the "Enforcements" set.
            MyBase.AddObject("Enforcements", enforcement)
        End Sub
        
    End Class
    
    '''<summary>
    '''There are no comments for Classification in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("Classifications"),  _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Type", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Status", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
    Public Class Classification
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Classification uses Key, not Id, as its entity key, as named in the
        ''' DataServiceKeyAttribute above. The two EntityPropertyMappingAttribute entries map Type
        ''' to the Atom entry title and Status to its summary as plain text. Their final True also
        ''' keeps each value in the entry content.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TypeCode As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Type As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Status As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Group As String
        
        ''' <summary>
        ''' Starts empty and untracked, so reading Enforcements on a new Classification gives an
        ''' empty collection rather than Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Enforcements As Global.System.Data.Services.Client.DataServiceCollection(Of Enforcement) = New Global.System.Data.Services.Client.DataServiceCollection(Of Enforcement)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        '''<summary>
        '''Create a new Classification object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateClassification(ByVal key As Integer, ByVal typeCode As String, ByVal status As String, ByVal group As String) As Classification
            ' Sets Key, TypeCode, Status and Group only. Type is not a parameter, so it stays
            ' Nothing until set through its property.
            Dim _Classification As Classification = New Classification()
            _Classification.Key = key
            _Classification.TypeCode = typeCode
            _Classification.Status = status
            _Classification.Group = group
            Return _Classification
        End Function
        
        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property TypeCode in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TypeCode() As String
            Get
                Return Me._TypeCode
            End Get
            Set
                Me._TypeCode = value
                Me.OnPropertyChanged("TypeCode")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Type in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Type() As String
            Get
                Return Me._Type
            End Get
            Set
                ' Type is the value mapped to the feed entry title, so renaming this property also
                ' requires changing the name in the class's mapping attribute.
                Me._Type = value
                Me.OnPropertyChanged("Type")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Status in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Status() As String
            Get
                Return Me._Status
            End Get
            Set
                ' Status is likewise mapped, to the entry summary, and the attribute refers to it
                ' by the string "Status".
                Me._Status = value
                Me.OnPropertyChanged("Status")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Group in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Group() As String
            Get
                Return Me._Group
            End Get
            Set
                Me._Group = value
                Me.OnPropertyChanged("Group")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Enforcements in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Enforcements() As Global.System.Data.Services.Client.DataServiceCollection(Of Enforcement)
            Get
                Return Me._Enforcements
            End Get
            Set
                Me._Enforcements = value
                Me.OnPropertyChanged("Enforcements")
            End Set
        End Property
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Builds and raises the event only when a handler is attached; every setter in
            ' Classification funnels through here.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
    End Class
    
End Namespace
