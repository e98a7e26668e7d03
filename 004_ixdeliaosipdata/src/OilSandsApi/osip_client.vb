' Defines client-side entity classes for a WCF Data Services (OData) feed: project data links,
' operators and phases. Each class is mapped to a named entity set and keyed by one integer
' property. Each class keeps its values in private fields behind properties. A setter stores the
' value and then calls the class's own OnPropertyChanged, so any listener attached to
' PropertyChanged hears about every assignment. Shared Create functions fill only the non-nullable
' value-typed members, leaving strings, nullable values and references at Nothing. Phase also
' carries a Project reference and eleven PhaseDataLink collections that start empty and untracked,
' and all of these types are compiled only when the SILVERLIGHT symbol is not defined.
Imports System.Data.Services.Client
Imports ixdelia.osip.data.OilSandsApi

#If Not SILVERLIGHT
Namespace OilSandsApi
''' <summary>
''' The data services client reads these attributes by string. ProjectDataLinks names the entity set
''' a tracking DataServiceCollection uses when new instances are added, and DataLinkId names the key
''' property that gives each instance its identity. Nothing ties these strings to the property at
''' compile time, so renaming DataLinkId without also editing the attribute breaks the key mapping.
''' </summary>
<Global.System.Data.Services.Common.EntitySetAttribute("ProjectDataLinks"), Global.System.Data.Services.Common.DataServiceKeyAttribute("DataLinkId")>  _
Public Class ProjectDataLink
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Integer key storage, so an instance made with New rather than CreateProjectDataLink carries
    ''' key 0 until the setter assigns a value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _DataLinkId As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _LinkType As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReferenceValue As String
    
    ''' <summary>
    ''' LinkType, ReferenceValue and ReferenceUrl are plain strings with no format or length checks;
    ''' any value, including Nothing, is stored as given.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReferenceUrl As String
    
    ''' <summary>
    ''' A non-nullable Date, so an instance made with New holds the minimum Date value here rather
    ''' than an empty state.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EffectiveDate As Date
    
    ''' <summary>
    ''' Nullable, unlike EffectiveDate, so this is the only date on the link that can be left
    ''' without a value; CreateProjectDataLink never sets it.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TerminationDate As System.Nullable(Of Date)
    
    ''' <summary>
    ''' Boolean, so it reads False unless assigned; CreateProjectDataLink requires it as an
    ''' argument.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IsExcludedFromCalculations As Boolean
    
    '''<summary>
    '''Create a new ProjectDataLink object.
    '''</summary>
    '''<param name="dataLinkId">Initial value of DataLinkId.</param>
    '''<param name="effectiveDate">Initial value of EffectiveDate.</param>
    '''<param name="isExcludedFromCalculations">Initial value of IsExcludedFromCalculations.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateProjectDataLink(ByVal dataLinkId As Integer, ByVal effectiveDate As Date, ByVal isExcludedFromCalculations As Boolean) As ProjectDataLink
        ' Sets only the three value-typed members, which have no empty state, so LinkType,
        ' ReferenceValue and ReferenceUrl stay Nothing and TerminationDate stays without a value.
        ' Each assignment runs through its property setter and calls OnPropertyChanged, but no
        ' handler can be attached yet on a fresh instance, so no event is raised. Example:
        ' CreateProjectDataLink(42, someDate, True) returns a link with DataLinkId 42,
        ' EffectiveDate someDate, IsExcludedFromCalculations True and every string property
        ' Nothing.
        Dim newLink As ProjectDataLink = New ProjectDataLink()
        newLink.DataLinkId = dataLinkId
        newLink.EffectiveDate = effectiveDate
        newLink.IsExcludedFromCalculations = isExcludedFromCalculations
        Return newLink
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property DataLinkId() As Integer
        Get
            Return Me._DataLinkId
        End Get
        Set
            Me._DataLinkId = value
            ' Listeners use this string to tell which property changed, so it must equal the
            ' property name exactly. A rename that leaves the literal behind makes bound views
            ' stop updating for that property. The setter does not compare the old and new values,
            ' so assigning the same key again still raises the event.
            OnPropertyChanged("DataLinkId")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property LinkType() As String
        Get
            Return Me._LinkType
        End Get
        Set
            Me._LinkType = value
            ' The same store-then-notify order holds for every setter. The field is updated before
            ' the event, so a handler that reads LinkType back already sees the new value.
            OnPropertyChanged("LinkType")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReferenceValue() As String
        Get
            Return Me._ReferenceValue
        End Get
        Set
            Me._ReferenceValue = value
            OnPropertyChanged("ReferenceValue")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReferenceUrl() As String
        Get
            Return Me._ReferenceUrl
        End Get
        Set
            Me._ReferenceUrl = value
            ' Assigning Nothing is accepted and still raises ReferenceUrl; no check on the URL's
            ' form is made here.
            OnPropertyChanged("ReferenceUrl")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property EffectiveDate() As Date
        Get
            Return Me._EffectiveDate
        End Get
        Set
            Me._EffectiveDate = value
            OnPropertyChanged("EffectiveDate")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TerminationDate() As System.Nullable(Of Date)
        Get
            Return Me._TerminationDate
        End Get
        Set
            Me._TerminationDate = value
            ' Clearing the termination date by assigning Nothing is allowed and raises the event
            ' under the name TerminationDate, just like setting a value.
            OnPropertyChanged("TerminationDate")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IsExcludedFromCalculations() As Boolean
        Get
            Return Me._IsExcludedFromCalculations
        End Get
        Set
            Me._IsExcludedFromCalculations = value
            ' Flipping the flag raises IsExcludedFromCalculations even when the new value equals
            ' the current one.
            OnPropertyChanged("IsExcludedFromCalculations")
        End Set
    End Property
    
    ''' <summary>
    ''' Visual Basic backs this event with a hidden field, PropertyChangedEvent, which
    ''' OnPropertyChanged reads to see whether any handler is attached.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Overridable and Protected, so a derived class can intercept every change notification of the
    ''' link. An override that does not call this version stops PropertyChanged from being raised
    ''' for all of its properties.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' PropertyChangedEvent stays Nothing until the first handler is added. Testing it first
        ' means no PropertyChangedEventArgs is allocated when nobody is listening; RaiseEvent on
        ' its own would also do nothing in that case.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' The event args carry only the property name, not the value, so a listener reads the
            ' new value back through the property.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

''' <summary>
''' There are no comments for Operator in the schema.
''' </summary>
<Global.System.Data.Services.Common.EntitySetAttribute("Operators"), Global.System.Data.Services.Common.DataServiceKeyAttribute("OperatorId")>  _
Public Class [Operator]
    Inherits Object
    Implements Global.System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' This field is named by DataServiceKeyAttribute("OperatorId") on the class and is the
    ''' identity the client uses for operators; like the other keys it is 0 until assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _OperatorId As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As String
    
    ''' <summary>
    ''' Website is stored as an unchecked string; Name and Website are the members CreateOperator
    ''' leaves as Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Website As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IsCogeneration As Boolean
    
    '''<summary>
    '''Create a new Operator object.
    '''</summary>
    '''<param name="operatorId">Initial value of OperatorId.</param>
    '''<param name="isCogeneration">Initial value of IsCogeneration.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateOperator(ByVal operatorId As Integer, ByVal isCogeneration As Boolean) As [Operator]
        ' The type must be written as [Operator] in brackets wherever it is named, because
        ' Operator is a reserved word in Visual Basic. Only OperatorId and IsCogeneration are
        ' filled. Example: CreateOperator(5, False) returns an operator with key 5, IsCogeneration
        ' False, and Name and Website Nothing.
        Dim newOperator As [Operator] = New [Operator]()
        newOperator.OperatorId = operatorId
        newOperator.IsCogeneration = isCogeneration
        Return newOperator
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property OperatorId() As Integer
        Get
            Return Me._OperatorId
        End Get
        Set
            Me._OperatorId = value
            ' As in ProjectDataLink, this literal must track the property name, and every
            ' assignment raises the event even when the key is unchanged.
            OnPropertyChanged("OperatorId")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
            ' Name is not checked for Nothing or uniqueness, so two operators may share a name as
            ' long as their OperatorId values differ.
            OnPropertyChanged("Name")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Website() As String
        Get
            Return Me._Website
        End Get
        Set
            Me._Website = value
            OnPropertyChanged("Website")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IsCogeneration() As Boolean
        Get
            Return Me._IsCogeneration
        End Get
        Set
            Me._IsCogeneration = value
            ' IsCogeneration is a plain Boolean on the operator. Nothing here links it to the
            ' IsCogenerationOnSite flag or the CogenOperatorName string on Phase.
            OnPropertyChanged("IsCogeneration")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' PropertyChangedEvent is the hidden field behind this class's own PropertyChanged event,
        ' separate from the one in ProjectDataLink. The guard skips building event args when no
        ' handler is attached.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

''' <summary>
''' Phases is the entity set and PhaseId is the key. Besides its scalar fields, a phase holds one
''' Project reference and eleven PhaseDataLink collections, each with its own field and property.
''' Adding another collection needs a field with the same initializer and a property whose
''' OnPropertyChanged literal matches its name.
''' </summary>
<Global.System.Data.Services.Common.EntitySetAttribute("Phases"), Global.System.Data.Services.Common.DataServiceKeyAttribute("PhaseId")>  _
Public Class Phase
    Inherits Object
    Implements Global.System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Integer key, 0 for an instance made with New; CreatePhase requires it.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _PhaseId As Integer
    
    ''' <summary>
    ''' A plain string on the phase, not a reference to an Operator instance, so nothing keeps it in
    ''' step with any operator's Name.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CogenOperatorName As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Status As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ProductionType As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IndustryType As String
    
    ''' <summary>
    ''' The three Is... flags are non-nullable Booleans, so an unassigned phase reports False for
    ''' each rather than an unknown state.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IsIntegratedUpgrader As Boolean
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IsIntegratedInSitu As Boolean
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IsCogenerationOnSite As Boolean
    
    ''' <summary>
    ''' Latitude and Longitude are non-nullable Decimals, so a phase built with New reports 0 for
    ''' both. No range check is applied; values outside the usual degree ranges are stored as given.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Latitude As Decimal
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Longitude As Decimal
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ExtractionMethod As String
    
    ''' <summary>
    ''' SgerStatus, AdvancedTechnology and Municipality are free strings with no allowed set
    ''' enforced here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SgerStatus As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _AdvancedTechnology As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Municipality As String
    
    ''' <summary>
    ''' Nullable, so a missing start year is Nothing rather than 0; CreatePhase leaves it without a
    ''' value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _PhaseStartYear As Global.System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Holds at most one Project instance and starts as Nothing. Setting it does not add this phase
    ''' to anything on the Project side.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Project As Project
    
    ''' <summary>
    ''' Built with no DataServiceContext and TrackingMode.None, so the collection is empty but never
    ''' Nothing on a new phase. Adding or removing items is not recorded as a change to send to the
    ''' service. All eleven collection fields are initialized this way, so every Phase allocates
    ''' eleven empty collections when it is constructed.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _DataLinks As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    ''' <summary>
    ''' NPRIs holds the same element type as DataLinks, but each field is a distinct collection
    ''' instance, so an item added to one does not appear in any other.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _NPRIs As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EPEAApprovals As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _WaterActLicenses As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _WaterActApprovals As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    ''' <summary>
    ''' ERCBFacilityApprovalNumbers and the later ERCBFacility field are separate collections
    ''' exposed under separate change names.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ERCBFacilityApprovalNumbers As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ERCBWaterNumbers As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SGERIDs As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SGRRIDs As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ERCBFacility As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    ''' <summary>
    ''' Last of the collection fields; like the others it is created empty and untracked.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _LandProjectNames As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    '''<summary>
    '''Create a new Phase object.
    '''</summary>
    '''<param name="phaseId">Initial value of PhaseId.</param>
    '''<param name="isIntegratedUpgrader">Initial value of IsIntegratedUpgrader.</param>
    '''<param name="isIntegratedInSitu">Initial value of IsIntegratedInSitu.</param>
    '''<param name="isCogenerationOnSite">Initial value of IsCogenerationOnSite.</param>
    '''<param name="latitude">Initial value of Latitude.</param>
    '''<param name="longitude">Initial value of Longitude.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreatePhase(ByVal phaseId As Integer, ByVal isIntegratedUpgrader As Boolean, ByVal isIntegratedInSitu As Boolean, ByVal isCogenerationOnSite As Boolean, ByVal latitude As Decimal, ByVal longitude As Decimal) As Phase
        ' Fills the key, the three flags and both coordinates, the value-typed members that have
        ' no empty state. All strings stay Nothing, PhaseStartYear stays without a value, Project
        ' stays Nothing and the eleven collections stay empty. Example: CreatePhase(12, False,
        ' True, False, 1.5D, -2.25D) gives PhaseId 12, only IsIntegratedInSitu True, Latitude 1.5
        ' and Longitude -2.25.
        Dim newPhase As Phase = New Phase()
        newPhase.PhaseId = phaseId
        newPhase.IsIntegratedUpgrader = isIntegratedUpgrader
        newPhase.IsIntegratedInSitu = isIntegratedInSitu
        newPhase.IsCogenerationOnSite = isCogenerationOnSite
        newPhase.Latitude = latitude
        newPhase.Longitude = longitude
        Return newPhase
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property PhaseId() As Integer
        Get
            Return Me._PhaseId
        End Get
        Set
            Me._PhaseId = value
            ' Changing the key of an existing phase only raises PhaseId; the collections and
            ' Project reference are left as they are.
            OnPropertyChanged("PhaseId")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property CogenOperatorName() As String
        Get
            Return Me._CogenOperatorName
        End Get
        Set
            Me._CogenOperatorName = value
            ' The name literal must match CogenOperatorName exactly for bound listeners to react.
            OnPropertyChanged("CogenOperatorName")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
            OnPropertyChanged("Name")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Status() As String
        Get
            Return Me._Status
        End Get
        Set
            Me._Status = value
            OnPropertyChanged("Status")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ProductionType() As String
        Get
            Return Me._ProductionType
        End Get
        Set
            Me._ProductionType = value
            OnPropertyChanged("ProductionType")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IndustryType() As String
        Get
            Return Me._IndustryType
        End Get
        Set
            Me._IndustryType = value
            OnPropertyChanged("IndustryType")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IsIntegratedUpgrader() As Boolean
        Get
            Return Me._IsIntegratedUpgrader
        End Get
        Set
            Me._IsIntegratedUpgrader = value
            OnPropertyChanged("IsIntegratedUpgrader")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IsIntegratedInSitu() As Boolean
        Get
            Return Me._IsIntegratedInSitu
        End Get
        Set
            Me._IsIntegratedInSitu = value
            OnPropertyChanged("IsIntegratedInSitu")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IsCogenerationOnSite() As Boolean
        Get
            Return Me._IsCogenerationOnSite
        End Get
        Set
            Me._IsCogenerationOnSite = value
            OnPropertyChanged("IsCogenerationOnSite")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Latitude() As Decimal
        Get
            Return Me._Latitude
        End Get
        Set
            Me._Latitude = value
            ' The value is stored exactly as given, with no rounding or range limit, before the
            ' change is raised.
            OnPropertyChanged("Latitude")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Longitude() As Decimal
        Get
            Return Me._Longitude
        End Get
        Set
            Me._Longitude = value
            OnPropertyChanged("Longitude")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ExtractionMethod() As String
        Get
            Return Me._ExtractionMethod
        End Get
        Set
            Me._ExtractionMethod = value
            OnPropertyChanged("ExtractionMethod")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SgerStatus() As String
        Get
            Return Me._SgerStatus
        End Get
        Set
            Me._SgerStatus = value
            OnPropertyChanged("SgerStatus")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property AdvancedTechnology() As String
        Get
            Return Me._AdvancedTechnology
        End Get
        Set
            Me._AdvancedTechnology = value
            OnPropertyChanged("AdvancedTechnology")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Municipality() As String
        Get
            Return Me._Municipality
        End Get
        Set
            Me._Municipality = value
            OnPropertyChanged("Municipality")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property PhaseStartYear() As Global.System.Nullable(Of Integer)
        Get
            Return Me._PhaseStartYear
        End Get
        Set
            Me._PhaseStartYear = value
            ' Assigning Nothing clears the year and still raises PhaseStartYear.
            OnPropertyChanged("PhaseStartYear")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Project() As Project
        Get
            Return Me._Project
        End Get
        Set
            Me._Project = value
            ' Replacing the reference raises only this phase's event; the Project object itself is
            ' not notified.
            OnPropertyChanged("Project")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property DataLinks() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._DataLinks
        End Get
        Set
            ' The setter swaps the whole collection object, so code holding the previous
            ' collection keeps the old instance. Nothing is accepted, and later reads then return
            ' Nothing instead of an empty collection. The event lets bound views rebind to the new
            ' instance; item changes inside the collection do not raise it.
            Me._DataLinks = value
            OnPropertyChanged("DataLinks")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property NPRIs() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._NPRIs
        End Get
        Set
            ' Every collection property from here on follows the same replace-and-notify pattern,
            ' and each passes its own property name to OnPropertyChanged.
            Me._NPRIs = value
            OnPropertyChanged("NPRIs")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property EPEAApprovals() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._EPEAApprovals
        End Get
        Set
            Me._EPEAApprovals = value
            OnPropertyChanged("EPEAApprovals")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property WaterActLicenses() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._WaterActLicenses
        End Get
        Set
            Me._WaterActLicenses = value
            OnPropertyChanged("WaterActLicenses")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property WaterActApprovals() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._WaterActApprovals
        End Get
        Set
            Me._WaterActApprovals = value
            OnPropertyChanged("WaterActApprovals")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ERCBFacilityApprovalNumbers() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._ERCBFacilityApprovalNumbers
        End Get
        Set
            Me._ERCBFacilityApprovalNumbers = value
            ' The literal here differs from the one in ERCBFacility, so listeners can tell the two
            ' collections apart.
            OnPropertyChanged("ERCBFacilityApprovalNumbers")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ERCBWaterNumbers() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._ERCBWaterNumbers
        End Get
        Set
            Me._ERCBWaterNumbers = value
            OnPropertyChanged("ERCBWaterNumbers")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SGERIDs() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._SGERIDs
        End Get
        Set
            Me._SGERIDs = value
            ' SGERIDs and SGRRIDs are separate fields and collections; assigning one does not
            ' touch the other.
            OnPropertyChanged("SGERIDs")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SGRRIDs() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._SGRRIDs
        End Get
        Set
            Me._SGRRIDs = value
            OnPropertyChanged("SGRRIDs")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ERCBFacility() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._ERCBFacility
        End Get
        Set
            Me._ERCBFacility = value
            ' Raised under the name ERCBFacility, which is distinct from
            ' ERCBFacilityApprovalNumbers.
            OnPropertyChanged("ERCBFacility")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property LandProjectNames() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
        Get
            Return Me._LandProjectNames
        End Get
        Set
            Me._LandProjectNames = value
            ' The last collection property; as with the rest, assigning Nothing is allowed and is
            ' reported like any other value.
            OnPropertyChanged("LandProjectNames")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Protected Overridable, so a subclass can react to every property of the phase, including
    ''' whole-collection replacements and the Project reference.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' PropertyChangedEvent is the hidden field behind Phase's PropertyChanged. The check means
        ' no event args are built while no handler is attached, which includes each setter call
        ' made by CreatePhase.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' The event passes Me as sender and only the property name, so a handler reads the new
            ' value, or the new collection instance, back from the phase.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class


End Namespace
#End If
