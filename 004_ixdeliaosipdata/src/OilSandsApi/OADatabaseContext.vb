' A WCF Data Services client context, OilSands_Entities, talks to an OData service using protocol
' V3, followed by the Project entity class that the context reads and writes. The context maps
' type names both ways between the server's "OilSandsModel.Models" names and client classes in
' this namespace, so entries in responses become local objects and outgoing entities carry the
' server's type names. Each entity set is exposed as a query that is created on first read and
' cached for the context's lifetime, together with an AddTo method that queues a new entity for
' insertion. Project keeps its scalar values in fields and its related records in collections that
' start empty and are not tracked.
Namespace OilSandsApi
    
    '''<summary>
    '''There are no comments for OilSands_Entities in the schema.
    '''</summary>
    Public Class OilSands_Entities
        Inherits Global.System.Data.Services.Client.DataServiceContext
        
        ''' <summary>
        ''' This is the context's namespace with the last occurrence of "OilSandsApi" cut off. For
        ''' ixdelia.osip.data.OilSandsApi, LastIndexOf gives 17 and Remove(17) leaves
        ''' "ixdelia.osip.data." with its trailing dot. Appending "OilSandsApi" later rebuilds the
        ''' full namespace. If the namespace lacks "OilSandsApi", LastIndexOf returns -1, Remove
        ''' throws, and the type fails to initialize on first use.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private Shared ROOTNAMESPACE As String = GetType(OilSands_Entities).Namespace.Remove(GetType(OilSands_Entities).Namespace.LastIndexOf("OilSandsApi"))
        
        ''' <summary>
        ''' Each query field stays Nothing until its property is first read, then holds the same
        ''' DataServiceQuery for the rest of this context's life.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Projects As Global.System.Data.Services.Client.DataServiceQuery(Of Project)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectDataLinks As Global.System.Data.Services.Client.DataServiceQuery(Of ProjectDataLink)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Operators As Global.System.Data.Services.Client.DataServiceQuery(Of [Operator])
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Phases As Global.System.Data.Services.Client.DataServiceQuery(Of Phase)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PhaseDataLinks As Global.System.Data.Services.Client.DataServiceQuery(Of PhaseDataLink)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _YearlySummaries As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummary)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _YearlySummariesByProject As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummaryByProject)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _YearlySummariesByIndustryType As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummaryByIndustryType)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            ' The service root is the base URI for every set name below, and V3 fixes the highest
            ' protocol version used when building requests and reading responses.
            MyBase.New(serviceRoot, Global.System.Data.Services.Common.DataServiceProtocolVersion.V3)
            ' These two delegates let the context translate between client and server type names:
            ' ResolveName is used when sending entities and ResolveType when materializing entries
            ' from a response.
            Me.ResolveName = AddressOf Me.ResolveNameFromType
            Me.ResolveType = AddressOf Me.ResolveTypeFromName
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
            ' The prefix test ignores case, so "oilsandsmodel.models.Project" is accepted as well;
            ' any other name returns Nothing and leaves type resolution to the library.
            If typeName.StartsWith("OilSandsModel.Models", Global.System.StringComparison.OrdinalIgnoreCase) Then
                ' "OilSandsModel.Models" is 20 characters, so Substring(20) keeps the leading dot:
                ' for "OilSandsModel.Models.Project" it yields ".Project", giving
                ' "ixdelia.osip.data.OilSandsApi.Project"; the False argument makes a missing type
                ' return Nothing rather than throw.
                Return Me.GetType().Assembly.GetType(String.Concat(ROOTNAMESPACE & "OilSandsApi", typeName.Substring(20)), False)
            Else
                Return Nothing
            End If
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
            ' Only types whose namespace is exactly this one match; a class in a nested namespace
            ' under OilSandsApi falls through to the Else branch.
            If clientType.Namespace.Equals(ROOTNAMESPACE & "OilSandsApi", Global.System.StringComparison.OrdinalIgnoreCase) Then
                ' The dot is part of the literal here, so Project maps to
                ' "OilSandsModel.Models.Project", the inverse of what ResolveTypeFromName accepts.
                Return String.Concat("OilSandsModel.Models.", clientType.Name)
            Else
                Return Nothing
            End If
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Projects() As Global.System.Data.Services.Client.DataServiceQuery(Of Project)
            Get
                ' The query is built once and reused, so each read of Projects returns the same
                ' object; LINQ operators applied to it produce new queries and leave the cached
                ' one unchanged.
                If (Me._Projects Is Nothing) Then
                    ' "Projects" becomes the URI segment after the service root and matches the
                    ' EntitySetAttribute on the Project class.
                    Me._Projects = MyBase.CreateQuery(Of Project)("Projects")
                End If
                Return Me._Projects
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property ProjectDataLinks() As Global.System.Data.Services.Client.DataServiceQuery(Of ProjectDataLink)
            Get
                If (Me._ProjectDataLinks Is Nothing) Then
                    Me._ProjectDataLinks = MyBase.CreateQuery(Of ProjectDataLink)("ProjectDataLinks")
                End If
                Return Me._ProjectDataLinks
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Operators() As Global.System.Data.Services.Client.DataServiceQuery(Of [Operator])
            Get
                If (Me._Operators Is Nothing) Then
                    ' Operator is a Visual Basic keyword, so the type name is written in brackets
                    ' wherever it is used.
                    Me._Operators = MyBase.CreateQuery(Of [Operator])("Operators")
                End If
                Return Me._Operators
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property Phases() As Global.System.Data.Services.Client.DataServiceQuery(Of Phase)
            Get
                If (Me._Phases Is Nothing) Then
                    Me._Phases = MyBase.CreateQuery(Of Phase)("Phases")
                End If
                Return Me._Phases
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property PhaseDataLinks() As Global.System.Data.Services.Client.DataServiceQuery(Of PhaseDataLink)
            Get
                If (Me._PhaseDataLinks Is Nothing) Then
                    Me._PhaseDataLinks = MyBase.CreateQuery(Of PhaseDataLink)("PhaseDataLinks")
                End If
                Return Me._PhaseDataLinks
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property YearlySummaries() As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummary)
            Get
                If (Me._YearlySummaries Is Nothing) Then
                    ' This set yields YearlySummary objects, while the Project class has a
                    ' property of the same name that holds YearlySummaryByProject objects; the two
                    ' types are not interchangeable.
                    Me._YearlySummaries = MyBase.CreateQuery(Of YearlySummary)("YearlySummaries")
                End If
                Return Me._YearlySummaries
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property YearlySummariesByProject() As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummaryByProject)
            Get
                If (Me._YearlySummariesByProject Is Nothing) Then
                    ' The set name passed here must match the service's set exactly, including the
                    ' "By" in the middle, or requests go to a URI the service does not have.
                    Me._YearlySummariesByProject = MyBase.CreateQuery(Of YearlySummaryByProject)("YearlySummariesByProject")
                End If
                Return Me._YearlySummariesByProject
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public ReadOnly Property YearlySummariesByIndustryType() As Global.System.Data.Services.Client.DataServiceQuery(Of YearlySummaryByIndustryType)
            Get
                If (Me._YearlySummariesByIndustryType Is Nothing) Then
                    Me._YearlySummariesByIndustryType = MyBase.CreateQuery(Of YearlySummaryByIndustryType)("YearlySummariesByIndustryType")
                End If
                Return Me._YearlySummariesByIndustryType
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToProjects(ByVal project As Project)
            ' AddObject attaches the entity to this context in the Added state under the
            ' "Projects" set; nothing is sent until the context's SaveChanges is called.
            MyBase.AddObject("Projects", project)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToProjectDataLinks(ByVal projectDataLink As ProjectDataLink)
            MyBase.AddObject("ProjectDataLinks", projectDataLink)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToOperators(ByVal [operator] As [Operator])
            ' The bracketed parameter name is needed for the same keyword reason as the type name.
            MyBase.AddObject("Operators", [operator])
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToPhases(ByVal phase As Phase)
            MyBase.AddObject("Phases", phase)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToPhaseDataLinks(ByVal phaseDataLink As PhaseDataLink)
            MyBase.AddObject("PhaseDataLinks", phaseDataLink)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToYearlySummaries(ByVal yearlySummary As YearlySummary)
            MyBase.AddObject("YearlySummaries", yearlySummary)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToYearlySummariesByProject(ByVal yearlySummaryByProject As YearlySummaryByProject)
            MyBase.AddObject("YearlySummariesByProject", yearlySummaryByProject)
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Sub AddToYearlySummariesByIndustryType(ByVal yearlySummaryByIndustryType As YearlySummaryByIndustryType)
            ' As with the other AddTo methods, the set name passed to AddObject must be the same
            ' string used by the matching query property.
            MyBase.AddObject("YearlySummariesByIndustryType", yearlySummaryByIndustryType)
        End Sub
    End Class
    
    '''<summary>
    '''There are no comments for Project in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("Projects"),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("ProjectId")>  _
    Public Class Project
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' ProjectId is the entity's key, as named in DataServiceKeyAttribute above; the context
        ''' tracks Project instances by this value.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectId As Integer
        
        ''' <summary>
        ''' ProjectIdentifier is a second integer held apart from the key; nothing here ties it to
        ''' ProjectId.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectIdentifier As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Status As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Website As String
        
        ''' <summary>
        ''' Latitude and Longitude are non-nullable decimals, so a Project built without them holds
        ''' 0 for both rather than Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Latitude As Decimal
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Longitude As Decimal
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _IsShownOnMap As Boolean
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Message As String
        
        ''' <summary>
        ''' This is the only nullable scalar on Project; HasValue is False until a date is assigned.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ConfidentialityExpiryDate As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Like every collection field here, it starts as an empty, untracked DataServiceCollection
        ''' with no context, so changes to its items are not recorded by OilSands_Entities.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Operators As Global.System.Data.Services.Client.DataServiceCollection(Of [Operator]) = New Global.System.Data.Services.Client.DataServiceCollection(Of [Operator])(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DataLinks As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        ''' <summary>
        ''' AERLinks, FEANLinks, CompletedEIALinks and InProgressEIALinks hold the same
        ''' ProjectDataLink type as DataLinks; only the property name tells the lists apart.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AERLinks As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FEANLinks As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CompletedEIALinks As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _InProgressEIALinks As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Phases As Global.System.Data.Services.Client.DataServiceCollection(Of Phase) = New Global.System.Data.Services.Client.DataServiceCollection(Of Phase)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        ''' <summary>
        ''' This list holds YearlySummaryByProject objects, the same type as the context's
        ''' YearlySummariesByProject set, and not the YearlySummary type of the context's
        ''' YearlySummaries set.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _YearlySummaries As Global.System.Data.Services.Client.DataServiceCollection(Of YearlySummaryByProject) = New Global.System.Data.Services.Client.DataServiceCollection(Of YearlySummaryByProject)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        ''' <summary>
        ''' The element type is Project itself, so a project can list other projects, and a list may
        ''' even contain the project it belongs to.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _SharedReportingProjects As Global.System.Data.Services.Client.DataServiceCollection(Of Project) = New Global.System.Data.Services.Client.DataServiceCollection(Of Project)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        '''<summary>
        ''' Create a new Project object.
        '''</summary>
        '''<param name="projectId">Initial value of the ProjectId property.</param>
        '''<param name="projectIdentifier">Initial value of the ProjectIdentifier property.</param>
        '''<param name="latitude">Initial value of the Latitude property.</param>
        '''<param name="longitude">Initial value of the Longitude property.</param>
        '''<param name="isShownOnMap">Initial value of the IsShownOnMap property.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateProject(ByVal projectId As Integer, ByVal projectIdentifier As Integer, ByVal latitude As Decimal, ByVal longitude As Decimal, ByVal isShownOnMap As Boolean) As Project
            ' Only the key and the non-nullable values are set here; Name, Status, Website,
            ' Message and ConfidentialityExpiryDate stay Nothing and every collection stays empty.
            Dim project As Project = New Project()
            project.ProjectId = projectId
            project.ProjectIdentifier = projectIdentifier
            project.Latitude = latitude
            project.Longitude = longitude
            project.IsShownOnMap = isShownOnMap
            Return project
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectId() As Integer
            Get
                Return Me._ProjectId
            End Get
            Set
                Me._ProjectId = value
                Me.OnPropertyChanged("ProjectId")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectIdentifier() As Integer
            Get
                Return Me._ProjectIdentifier
            End Get
            Set
                Me._ProjectIdentifier = value
                Me.OnPropertyChanged("ProjectIdentifier")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Status() As String
            Get
                Return Me._Status
            End Get
            Set
                Me._Status = value
                Me.OnPropertyChanged("Status")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Website() As String
            Get
                Return Me._Website
            End Get
            Set
                Me._Website = value
                Me.OnPropertyChanged("Website")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Latitude() As Decimal
            Get
                Return Me._Latitude
            End Get
            Set
                Me._Latitude = value
                Me.OnPropertyChanged("Latitude")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Longitude() As Decimal
            Get
                Return Me._Longitude
            End Get
            Set
                Me._Longitude = value
                Me.OnPropertyChanged("Longitude")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property IsShownOnMap() As Boolean
            Get
                Return Me._IsShownOnMap
            End Get
            Set
                Me._IsShownOnMap = value
                Me.OnPropertyChanged("IsShownOnMap")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Message() As String
            Get
                Return Me._Message
            End Get
            Set
                Me._Message = value
                Me.OnPropertyChanged("Message")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ConfidentialityExpiryDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._ConfidentialityExpiryDate
            End Get
            Set
                ' Assigning Nothing clears the date and still raises "ConfidentialityExpiryDate",
                ' the same as assigning a real date.
                Me._ConfidentialityExpiryDate = value
                Me.OnPropertyChanged("ConfidentialityExpiryDate")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Operators() As Global.System.Data.Services.Client.DataServiceCollection(Of [Operator])
            Get
                Return Me._Operators
            End Get
            Set
                ' Replacing the collection drops the old list object; handlers that were watching
                ' its items must subscribe to the new one.
                Me._Operators = value
                Me.OnPropertyChanged("Operators")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DataLinks() As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)
            Get
                Return Me._DataLinks
            End Get
            Set
                Me._DataLinks = value
                Me.OnPropertyChanged("DataLinks")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AERLinks() As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)
            Get
                Return Me._AERLinks
            End Get
            Set
                Me._AERLinks = value
                Me.OnPropertyChanged("AERLinks")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property FEANLinks() As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)
            Get
                Return Me._FEANLinks
            End Get
            Set
                Me._FEANLinks = value
                Me.OnPropertyChanged("FEANLinks")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CompletedEIALinks() As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)
            Get
                Return Me._CompletedEIALinks
            End Get
            Set
                Me._CompletedEIALinks = value
                Me.OnPropertyChanged("CompletedEIALinks")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property InProgressEIALinks() As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)
            Get
                Return Me._InProgressEIALinks
            End Get
            Set
                Me._InProgressEIALinks = value
                Me.OnPropertyChanged("InProgressEIALinks")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Phases() As Global.System.Data.Services.Client.DataServiceCollection(Of Phase)
            Get
                Return Me._Phases
            End Get
            Set
                Me._Phases = value
                Me.OnPropertyChanged("Phases")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property YearlySummaries() As Global.System.Data.Services.Client.DataServiceCollection(Of YearlySummaryByProject)
            Get
                Return Me._YearlySummaries
            End Get
            Set
                Me._YearlySummaries = value
                Me.OnPropertyChanged("YearlySummaries")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SharedReportingProjects() As Global.System.Data.Services.Client.DataServiceCollection(Of Project)
            Get
                Return Me._SharedReportingProjects
            End Get
            Set
                Me._SharedReportingProjects = value
                Me.OnPropertyChanged("SharedReportingProjects")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' The check on PropertyChangedEvent skips building PropertyChangedEventArgs when no
            ' one is listening, which is the case for every object until a handler is added.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
End Namespace
