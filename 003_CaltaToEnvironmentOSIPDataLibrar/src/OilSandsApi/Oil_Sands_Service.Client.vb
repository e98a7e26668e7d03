' Defines client-side entity types for a data service read through System.Data.Services.Client:
' Project, ProjectDataLink and [Operator]. Attributes map each type to an entity set and a key.
' Each type keeps its data in private fields, and each property setter stores the value and then
' raises PropertyChanged through a per-class OnPropertyChanged helper. Project reaches the other
' types through DataServiceCollection properties, which start as empty untracked collections, so a
' fresh instance has no Nothing collections unless a caller assigns one. The Create factory
' methods fill only the non-nullable scalar properties, and everything else keeps its default
' until set.
Namespace OilSandsApi
''' <summary>
''' EntitySetAttribute ties Project to the Projects entity set when instances are added or attached
''' through a DataServiceContext. DataServiceKeyAttribute makes ProjectId, not ProjectIdentifier,
''' the key the client uses for entity identity.
''' </summary>
<Global.System.Data.Services.Common.EntitySetAttribute("Projects"),  _
 Global.System.Data.Services.Common.DataServiceKeyAttribute("ProjectId")>  _
Public Class Project
    Implements Global.System.ComponentModel.INotifyPropertyChanged
#Region "Properties"
    
    ''' <summary>
    ''' Like every setter here, it assigns first and then notifies, so a PropertyChanged handler
    ''' that reads ProjectId sees the new value. No equality check is made, so assigning 7 when the
    ''' value is already 7 still raises the event.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ProjectId() As Global.System.Int32
        Get
            ' Getters return the stored field directly with no lazy loading, so a value never set
            ' or fetched reads as the type default.
            Return Me._ProjectId
        End Get
        Set
            Me._ProjectId = value
            Me.OnPropertyChanged("ProjectId")
        End Set
    End Property
    
    ''' <summary>
    ''' ProjectIdentifier is a second Int32 kept apart from the key ProjectId. Nothing here relates
    ''' the two, so each must be set on its own, and CreateProject takes both.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ProjectIdentifier() As Global.System.Int32
        Get
            Return Me._ProjectIdentifier
        End Get
        Set
            Me._ProjectIdentifier = value
            Me.OnPropertyChanged("ProjectIdentifier")
        End Set
    End Property
    
    ''' <summary>
    ''' Name, Status, Website and Message are strings that start as Nothing. No factory parameter
    ''' sets them, so readers must handle Nothing until the service or a caller fills them.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Name() As Global.System.String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
            Me.OnPropertyChanged("Name")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Status() As Global.System.String
        Get
            Return Me._Status
        End Get
        Set
            Me._Status = value
            Me.OnPropertyChanged("Status")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Website() As Global.System.String
        Get
            Return Me._Website
        End Get
        Set
            Me._Website = value
            Me.OnPropertyChanged("Website")
        End Set
    End Property
    
    ''' <summary>
    ''' Latitude and Longitude are Decimal, so they hold exact base-10 values and default to 0 when
    ''' never set. No range check is applied, so 100 or -500 is stored as given.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Latitude() As Global.System.Decimal
        Get
            Return Me._Latitude
        End Get
        Set
            Me._Latitude = value
            Me.OnPropertyChanged("Latitude")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Longitude() As Global.System.Decimal
        Get
            Return Me._Longitude
        End Get
        Set
            Me._Longitude = value
            Me.OnPropertyChanged("Longitude")
        End Set
    End Property
    
    ''' <summary>
    ''' IsShownOnMap reads False unless it is passed to CreateProject or set later.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IsShownOnMap() As Global.System.Boolean
        Get
            Return Me._IsShownOnMap
        End Get
        Set
            Me._IsShownOnMap = value
            Me.OnPropertyChanged("IsShownOnMap")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Message() As Global.System.String
        Get
            Return Me._Message
        End Get
        Set
            Me._Message = value
            Me.OnPropertyChanged("Message")
        End Set
    End Property
    
    ''' <summary>
    ''' This nullable date has HasValue False until a date is assigned, which is distinct from
    ''' DateTime.MinValue. ProjectDataLink.EffectiveDate, by contrast, can never be empty.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ConfidentialityExpiryDate() As Global.System.Nullable(Of Global.System.DateTime)
        Get
            Return Me._ConfidentialityExpiryDate
        End Get
        Set
            Me._ConfidentialityExpiryDate = value
            Me.OnPropertyChanged("ConfidentialityExpiryDate")
        End Set
    End Property
    
    ''' <summary>
    ''' Collection getters return the current field instance, and the setter swaps in a whole new
    ''' collection and raises one PropertyChanged for the property. Adding or removing items inside
    ''' the collection raises no PropertyChanged on Project itself. Assigning Nothing leaves the
    ''' getter returning Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Operators() As Global.System.Data.Services.Client.DataServiceCollection(Of [Operator])
        Get
            Return Me._Operators
        End Get
        Set
            Me._Operators = value
            Me.OnPropertyChanged("Operators")
        End Set
    End Property
    
    ''' <summary>
    ''' DataLinks, AERLinks, FEANLinks, CompletedEIALinks, InProgressEIALinks and FrothTreatment all
    ''' hold ProjectDataLink. Each is a separate property with its own field, so filling one leaves
    ''' the others unchanged.
    ''' </summary>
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
    
    ''' <summary>
    ''' The elements are Project instances, so a project can reference other projects, or itself,
    ''' through this collection. Nothing here prevents cycles, so a recursive walk needs its own
    ''' visited set.
    ''' </summary>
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
    Public Property FrothTreatment() As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)
        Get
            Return Me._FrothTreatment
        End Get
        Set
            Me._FrothTreatment = value
            Me.OnPropertyChanged("FrothTreatment")
        End Set
    End Property
#End Region
#Region "Factory Method"
    
    ''' <summary>
    ''' Builds the instance through the property setters rather than the fields. Each setter calls
    ''' OnPropertyChanged, but the new object has no subscribers yet, so no events fire. Example:
    ''' CreateProject(3, 1003, 54.1D, -113.2D, True) yields ProjectId 3, ProjectIdentifier 1003,
    ''' those two coordinates and IsShownOnMap True. The strings stay Nothing,
    ''' ConfidentialityExpiryDate stays empty and every collection stays empty.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateProject(ByVal projectId As Global.System.Int32, ByVal projectIdentifier As Global.System.Int32, ByVal latitude As Global.System.Decimal, ByVal longitude As Global.System.Decimal, ByVal isShownOnMap As Global.System.Boolean) As Project
        Dim newProject As Project = New Project()
        newProject.ProjectId = projectId
        newProject.ProjectIdentifier = projectIdentifier
        newProject.Latitude = latitude
        newProject.Longitude = longitude
        newProject.IsShownOnMap = isShownOnMap
        Return newProject
    End Function
#End Region
#Region "Fields"
    
    ''' <summary>
    ''' The backing fields hold state between setter and getter. Code that writes them directly
    ''' bypasses PropertyChanged, so bound listeners would not see the change.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ProjectId As Global.System.Int32
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ProjectIdentifier As Global.System.Int32
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As Global.System.String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Status As Global.System.String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Website As Global.System.String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Latitude As Global.System.Decimal
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Longitude As Global.System.Decimal
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IsShownOnMap As Global.System.Boolean
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Message As Global.System.String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ConfidentialityExpiryDate As Global.System.Nullable(Of Global.System.DateTime)
    
    ''' <summary>
    ''' Each collection field starts as a DataServiceCollection built with Nothing items and
    ''' TrackingMode.None. That gives an empty collection not attached to any DataServiceContext, so
    ''' changes to it are not recorded for SaveChanges automatically.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Operators As Global.System.Data.Services.Client.DataServiceCollection(Of [Operator]) = New Global.System.Data.Services.Client.DataServiceCollection(Of [Operator])(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _DataLinks As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _YearlySummaries As Global.System.Data.Services.Client.DataServiceCollection(Of YearlySummaryByProject) = New Global.System.Data.Services.Client.DataServiceCollection(Of YearlySummaryByProject)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    ''' <summary>
    ''' This field is initialised like the others. Although its element type is Project, each
    ''' Project instance creates only one more empty collection here and no nested Project, so
    ''' construction does not recurse.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SharedReportingProjects As Global.System.Data.Services.Client.DataServiceCollection(Of Project) = New Global.System.Data.Services.Client.DataServiceCollection(Of Project)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _FrothTreatment As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
#End Region
#Region "INotifyPropertyChanged Members"
    
    ''' <summary>
    ''' Handlers attached here receive the property name passed to OnPropertyChanged, such as
    ''' "Latitude", which data binding can use to refresh bound controls.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' The method is Overridable so a subclass can react to or alter notifications. Every setter in
    ''' the class goes through it.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As Global.System.String)
        ' PropertyChangedEvent is the delegate field Visual Basic declares implicitly for the
        ' PropertyChanged event. It is Nothing until a handler is attached, and with no handlers
        ' nothing is raised.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' The event args carry only the property name, so handlers must read the new value
            ' back from the sender.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
#End Region
End Class
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("ProjectDataLinks"),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("DataLinkId")>  _
    Public Class ProjectDataLink
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
#Region "Properties"
        
        ''' <summary>
        ''' ProjectDataLink maps to the ProjectDataLinks entity set with DataLinkId as its key. Its
        ''' instances appear in Project's link collections, and its setters follow the same
        ''' assign-then-notify order.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DataLinkId() As Global.System.Int32
            Get
                Return Me._DataLinkId
            End Get
            Set
                Me._DataLinkId = value
                Me.OnPropertyChanged("DataLinkId")
            End Set
        End Property
        
        ''' <summary>
        ''' LinkType, ReferenceValue and ReferenceUrl are free strings with no validation. They
        ''' start as Nothing, and no factory parameter sets them.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LinkType() As Global.System.String
            Get
                Return Me._LinkType
            End Get
            Set
                Me._LinkType = value
                Me.OnPropertyChanged("LinkType")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReferenceValue() As Global.System.String
            Get
                Return Me._ReferenceValue
            End Get
            Set
                Me._ReferenceValue = value
                Me.OnPropertyChanged("ReferenceValue")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReferenceUrl() As Global.System.String
            Get
                Return Me._ReferenceUrl
            End Get
            Set
                Me._ReferenceUrl = value
                Me.OnPropertyChanged("ReferenceUrl")
            End Set
        End Property
        
        ''' <summary>
        ''' EffectiveDate is a non-nullable DateTime, so an instance never given a date holds
        ''' DateTime.MinValue rather than an empty value. CreateProjectDataLink takes it as an
        ''' argument.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EffectiveDate() As Global.System.DateTime
            Get
                Return Me._EffectiveDate
            End Get
            Set
                Me._EffectiveDate = value
                Me.OnPropertyChanged("EffectiveDate")
            End Set
        End Property
        
        ''' <summary>
        ''' TerminationDate may be empty. Nothing checks it against EffectiveDate, so a termination
        ''' earlier than the effective date is stored as given.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TerminationDate() As Global.System.Nullable(Of Global.System.DateTime)
            Get
                Return Me._TerminationDate
            End Get
            Set
                Me._TerminationDate = value
                Me.OnPropertyChanged("TerminationDate")
            End Set
        End Property
        
        ''' <summary>
        ''' This plain flag is stored as given, and nothing in this class reads it. Any exclusion
        ''' therefore happens in code that consumes the link.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property IsExcludedFromCalculations() As Global.System.Boolean
            Get
                Return Me._IsExcludedFromCalculations
            End Get
            Set
                Me._IsExcludedFromCalculations = value
                Me.OnPropertyChanged("IsExcludedFromCalculations")
            End Set
        End Property
#End Region
#Region "Factory Method"
        
        ''' <summary>
        ''' Sets only the three non-nullable properties, through their setters. Example:
        ''' CreateProjectDataLink(42, someDate, False) gives DataLinkId 42, that EffectiveDate and
        ''' IsExcludedFromCalculations False. TerminationDate stays empty and the three strings stay
        ''' Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateProjectDataLink(ByVal dataLinkId As Global.System.Int32, ByVal effectiveDate As Global.System.DateTime, ByVal isExcludedFromCalculations As Global.System.Boolean) As ProjectDataLink
            Dim newDataLink As ProjectDataLink = New ProjectDataLink()
            newDataLink.DataLinkId = dataLinkId
            newDataLink.EffectiveDate = effectiveDate
            newDataLink.IsExcludedFromCalculations = isExcludedFromCalculations
            Return newDataLink
        End Function
#End Region
#Region "Fields"
        
        ''' <summary>
        ''' As in Project, writing these fields directly skips PropertyChanged, so changes should go
        ''' through the properties when listeners matter.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DataLinkId As Global.System.Int32
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LinkType As Global.System.String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReferenceValue As Global.System.String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReferenceUrl As Global.System.String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EffectiveDate As Global.System.DateTime
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TerminationDate As Global.System.Nullable(Of Global.System.DateTime)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _IsExcludedFromCalculations As Global.System.Boolean
        
#End Region
#Region "INotifyPropertyChanged Members"
        
        ''' <summary>
        ''' Follows the same notification pattern as Project: the event carries only the changed
        ''' property's name.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As Global.System.String)
            ' Tests the implicit PropertyChangedEvent field, so nothing is raised while no handler
            ' is attached.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
#End Region
    End Class
    
    '''<summary>
    '''No Metadata Documentation available.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("Operators"),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("OperatorId")>  _
    Public Class [Operator]
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
#Region "Properties"
        
        ''' <summary>
        ''' [Operator] is bracketed because Operator is a reserved word in Visual Basic. The type
        ''' maps to the Operators entity set keyed on OperatorId and is reached from
        ''' Project.Operators.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property OperatorId() As Global.System.Int32
            Get
                Return Me._OperatorId
            End Get
            Set
                Me._OperatorId = value
                Me.OnPropertyChanged("OperatorId")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As Global.System.String
            Get
                Return Me._Name
            End Get
            Set
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Website() As Global.System.String
            Get
                Return Me._Website
            End Get
            Set
                Me._Website = value
                Me.OnPropertyChanged("Website")
            End Set
        End Property
        
        ''' <summary>
        ''' IsCogeneration is non-nullable, so it reads False until set. CreateOperator takes it as
        ''' an argument alongside the key.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property IsCogeneration() As Global.System.Boolean
            Get
                Return Me._IsCogeneration
            End Get
            Set
                Me._IsCogeneration = value
                Me.OnPropertyChanged("IsCogeneration")
            End Set
        End Property
#End Region
#Region "Factory Method"
        
        ''' <summary>
        ''' Example: CreateOperator(9, True) returns OperatorId 9 and IsCogeneration True, with Name
        ''' and Website Nothing. The setters fire no events because the new object has no handlers
        ''' yet.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateOperator(ByVal operatorId As Global.System.Int32, ByVal isCogeneration As Global.System.Boolean) As [Operator]
            Dim newOperator As [Operator] = New [Operator]()
            newOperator.OperatorId = operatorId
            newOperator.IsCogeneration = isCogeneration
            Return newOperator
        End Function
#End Region
#Region "Fields"
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _OperatorId As Global.System.Int32
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As Global.System.String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Website As Global.System.String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _IsCogeneration As Global.System.Boolean
        
#End Region
#Region "INotifyPropertyChanged Members"
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' As in the other types, a subclass can override this to change or add notification
        ''' behaviour. It is the only path by which the setters raise PropertyChanged.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As Global.System.String)
            ' With no handler attached, the implicit event field is Nothing and the call does
            ' nothing.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
#End Region
    End Class
End Namespace
