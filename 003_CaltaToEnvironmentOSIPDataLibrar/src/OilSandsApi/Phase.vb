' Defines two client-side entity classes for an OData-style data service: Phase, keyed by PhaseId
' in the "Phases" set, and PhaseDataLink, keyed by DataLinkId in the "PhaseDataLinks" set. A Phase
' carries scalar fields, one Project reference and eleven collections. Each collection holds
' PhaseDataLink items, so a link's meaning comes from which collection holds it, not from its
' type. Both classes share one change-notification pattern. Every property setter stores the new
' value and then calls OnPropertyChanged, which raises INotifyPropertyChanged.PropertyChanged with
' the property's name. Binding code and service-context tracking can then react to each change.
Imports System.ComponentModel

Namespace OilSandsApi

    ''' <summary>
    ''' The EntitySet attribute ties instances to the "Phases" set on the service. The
    ''' DataServiceKey attribute names PhaseId as the identity the client library uses to match a
    ''' local object to a server entity. If PhaseId is renamed, the attribute string must change
    ''' with it, because the library looks the key up by name.
    ''' </summary>
    <System.Data.Services.Common.EntitySetAttribute("Phases"), System.Data.Services.Common.DataServiceKeyAttribute("PhaseId")> _
    Public Class Phase
        Inherits Object
        Implements INotifyPropertyChanged

        #Region "Primitive Properties"

        ''' <summary>
        ''' Factory that fills only the non-nullable value-type properties (Integer, Boolean,
        ''' Decimal), which have no "missing" state on the wire. Every String, the nullable
        ''' PhaseStartYear and Project stay Nothing, and the collections keep their empty initial
        ''' instances. Example: CreatePhase(5, True, False, True, 1.5D, 2.5D) returns a Phase with
        ''' PhaseId 5, the three flags True/False/True and coordinates 1.5/2.5, and Name still
        ''' Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreatePhase(ByVal phaseId As Integer, ByVal isIntegratedUpgrader As Boolean, ByVal isIntegratedInSitu As Boolean, ByVal isCogenerationOnSite As Boolean, ByVal latitude As Decimal, ByVal longitude As Decimal) As Phase
            ' The instance is local and has no subscribers yet, so the PropertyChanged events
            ' raised by the assignments below reach no handler.
            Dim phase As New Phase()
            ' Assigning through the properties rather than the fields keeps the behaviour the same
            ' as any later edit: each step goes through the setter and its notification.
            phase.PhaseId = phaseId
            phase.IsIntegratedUpgrader = isIntegratedUpgrader
            phase.IsIntegratedInSitu = isIntegratedInSitu
            phase.IsCogenerationOnSite = isCogenerationOnSite
            phase.Latitude = latitude
            phase.Longitude = longitude
            Return phase
        End Function

        ''' <summary>
        ''' Key property named by the DataServiceKey attribute on the class. Two Phase objects with
        ''' the same PhaseId are treated as the same entity, so changing it after the object is
        ''' tracked changes its identity rather than just a value.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PhaseId() As Integer
            Get
                Return Me._PhaseId
            End Get
            Set(ByVal value As Integer)
                ' The field is written before the event is raised. Handlers that read PhaseId back
                ' during the event therefore see the new value; reversing the two lines would show
                ' them the old one.
                Me._PhaseId = value
                ' There is no equality check first, so assigning the same value again still raises
                ' a notification. For example, setting PhaseId to 5 twice raises two events.
                Me.OnPropertyChanged("PhaseId")
            End Set
        End Property
        ''' <summary>
        ''' Backing store for PhaseId; defaults to 0 when the object is built with New instead of
        ''' CreatePhase.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PhaseId As Integer

        ''' <summary>
        ''' Free-text string with no validation; Nothing until assigned, since CreatePhase never
        ''' sets it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CogenOperatorName() As String
            Get
                Return Me._CogenOperatorName
            End Get
            Set(ByVal value As String)
                ' Same store-then-notify order as every setter in both classes; handlers always
                ' read the updated field.
                Me._CogenOperatorName = value
                Me.OnPropertyChanged("CogenOperatorName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _CogenOperatorName As String

        ''' <summary>
        ''' Name accepts any string including Nothing or empty; nothing here enforces uniqueness or
        ''' presence.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Name As String

        ''' <summary>
        ''' Status is plain text, not an enum, so any value the service sends is stored unchanged
        ''' and compared by callers as a string.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Status() As String
            Get
                Return Me._Status
            End Get
            Set(ByVal value As String)
                Me._Status = value
                Me.OnPropertyChanged("Status")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Status As String

        ''' <summary>
        ''' ProductionType and IndustryType are stored verbatim like Status; no list of allowed
        ''' values is checked here.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ProductionType() As String
            Get
                Return Me._ProductionType
            End Get
            Set(ByVal value As String)
                Me._ProductionType = value
                Me.OnPropertyChanged("ProductionType")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ProductionType As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IndustryType() As String
            Get
                Return Me._IndustryType
            End Get
            Set(ByVal value As String)
                Me._IndustryType = value
                Me.OnPropertyChanged("IndustryType")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IndustryType As String

        ''' <summary>
        ''' Boolean flags default to False if the object is created with New rather than through
        ''' CreatePhase, which sets all three explicitly.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IsIntegratedUpgrader() As Boolean
            Get
                Return Me._IsIntegratedUpgrader
            End Get
            Set(ByVal value As Boolean)
                Me._IsIntegratedUpgrader = value
                Me.OnPropertyChanged("IsIntegratedUpgrader")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IsIntegratedUpgrader As Boolean

        ''' <summary>
        ''' IsIntegratedInSitu is independent of IsIntegratedUpgrader; both may be True or both
        ''' False, as no rule links them here.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IsIntegratedInSitu() As Boolean
            Get
                Return Me._IsIntegratedInSitu
            End Get
            Set(ByVal value As Boolean)
                Me._IsIntegratedInSitu = value
                Me.OnPropertyChanged("IsIntegratedInSitu")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IsIntegratedInSitu As Boolean

        ''' <summary>
        ''' Third Boolean passed to CreatePhase, in order after the two integration flags.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IsCogenerationOnSite() As Boolean
            Get
                Return Me._IsCogenerationOnSite
            End Get
            Set(ByVal value As Boolean)
                Me._IsCogenerationOnSite = value
                Me.OnPropertyChanged("IsCogenerationOnSite")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IsCogenerationOnSite As Boolean

        ''' <summary>
        ''' Decimal keeps the coordinate exactly as sent rather than as a binary floating-point
        ''' approximation. No range check is done, so values outside the usual latitude bounds are
        ''' accepted as given.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Latitude() As Decimal
            Get
                Return Me._Latitude
            End Get
            Set(ByVal value As Decimal)
                ' Storing then notifying means a bound map view redrawing on this event reads the
                ' new Latitude but may still see the old Longitude if the two are set one after
                ' the other.
                Me._Latitude = value
                Me.OnPropertyChanged("Latitude")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Latitude As Decimal

        ''' <summary>
        ''' Same Decimal handling as Latitude; 0 is a real stored value here, not a marker for
        ''' "unknown", because the type cannot be Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Longitude() As Decimal
            Get
                Return Me._Longitude
            End Get
            Set(ByVal value As Decimal)
                Me._Longitude = value
                Me.OnPropertyChanged("Longitude")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Longitude As Decimal

        ''' <summary>
        ''' ExtractionMethod, SgerStatus, AdvancedTechnology and Municipality are optional strings,
        ''' left Nothing by the factory.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ExtractionMethod() As String
            Get
                Return Me._ExtractionMethod
            End Get
            Set(ByVal value As String)
                Me._ExtractionMethod = value
                Me.OnPropertyChanged("ExtractionMethod")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ExtractionMethod As String

        ''' <summary>
        ''' SgerStatus is a string, independent of the SGERIDs collection further down; updating one
        ''' does not touch the other.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property SgerStatus() As String
            Get
                Return Me._SgerStatus
            End Get
            Set(ByVal value As String)
                Me._SgerStatus = value
                Me.OnPropertyChanged("SgerStatus")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _SgerStatus As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property AdvancedTechnology() As String
            Get
                Return Me._AdvancedTechnology
            End Get
            Set(ByVal value As String)
                Me._AdvancedTechnology = value
                Me.OnPropertyChanged("AdvancedTechnology")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _AdvancedTechnology As String

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Municipality() As String
            Get
                Return Me._Municipality
            End Get
            Set(ByVal value As String)
                Me._Municipality = value
                Me.OnPropertyChanged("Municipality")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Municipality As String

        ''' <summary>
        ''' Nullable so that a missing start year stays distinct from any real year. Check HasValue
        ''' before reading Value, because Value throws when nothing is set.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PhaseStartYear() As Global.System.Nullable(Of Integer)
            Get
                Return Me._PhaseStartYear
            End Get
            Set(ByVal value As Global.System.Nullable(Of Integer))
                ' Setting Nothing also raises PropertyChanged, so clearing the year notifies like
                ' any other edit.
                Me._PhaseStartYear = value
                Me.OnPropertyChanged("PhaseStartYear")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PhaseStartYear As Global.System.Nullable(Of Integer)

        #End Region

        #Region "Navigation Properties"

        ''' <summary>
        ''' Single-valued navigation reference to the owning Project. It stays Nothing until
        ''' assigned or loaded. The setter only replaces this side; it does not add this Phase to
        ''' anything on the Project.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Project() As Project
            Get
                Return Me._Project
            End Get
            Set(ByVal value As Project)
                Me._Project = value
                Me.OnPropertyChanged("Project")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Project As Project

        ''' <summary>
        ''' DataLinks, like the ten collections after it, holds PhaseDataLink items. Which
        ''' collection a link sits in is the only thing that separates, for example, a water licence
        ''' link from an approval link.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DataLinks() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._DataLinks
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                ' Replacing the whole collection raises PropertyChanged for the property. Changes
                ' made inside the collection afterwards are reported by the collection itself, not
                ' by this event.
                Me._DataLinks = value
                Me.OnPropertyChanged("DataLinks")
            End Set
        End Property
        ''' <summary>
        ''' Starts as an empty collection, so callers can enumerate or Add without a null check. It
        ''' is built with no context (Nothing) and TrackingMode.None, so adding or removing items is
        ''' not reported to any DataServiceContext. Tracking needs a tracked collection to be
        ''' assigned through the setter.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DataLinks As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        ''' <summary>
        ''' NPRIs uses the same element type and the same untracked empty start as DataLinks.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property NPRIs() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._NPRIs
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._NPRIs = value
                Me.OnPropertyChanged("NPRIs")
            End Set
        End Property
        ''' <summary>
        ''' One of eleven collection fields given their own separate empty instance, so adding to
        ''' one never shows up in another.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _NPRIs As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        ''' <summary>
        ''' EPEAApprovals is loaded and replaced on its own; filling it leaves the other collections
        ''' as they are.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EPEAApprovals() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._EPEAApprovals
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._EPEAApprovals = value
                Me.OnPropertyChanged("EPEAApprovals")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _EPEAApprovals As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        ''' <summary>
        ''' WaterActLicenses and WaterActApprovals are separate lists even though both hold
        ''' PhaseDataLink objects. A link must be added to the one that matches its meaning.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property WaterActLicenses() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._WaterActLicenses
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._WaterActLicenses = value
                Me.OnPropertyChanged("WaterActLicenses")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _WaterActLicenses As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property WaterActApprovals() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._WaterActApprovals
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._WaterActApprovals = value
                Me.OnPropertyChanged("WaterActApprovals")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _WaterActApprovals As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        ''' <summary>
        ''' ERCBFacilityApprovalNumbers, ERCBWaterNumbers and ERCBFacility are three distinct
        ''' collections; the name prefix creates no shared storage between them.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ERCBFacilityApprovalNumbers() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._ERCBFacilityApprovalNumbers
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._ERCBFacilityApprovalNumbers = value
                Me.OnPropertyChanged("ERCBFacilityApprovalNumbers")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ERCBFacilityApprovalNumbers As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ERCBWaterNumbers() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._ERCBWaterNumbers
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._ERCBWaterNumbers = value
                Me.OnPropertyChanged("ERCBWaterNumbers")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ERCBWaterNumbers As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        ''' <summary>
        ''' SGERIDs and SGRRIDs differ by one letter but are separate collections; a typo selects
        ''' the wrong list without any compile error, since both have the same type.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property SGERIDs() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._SGERIDs
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._SGERIDs = value
                Me.OnPropertyChanged("SGERIDs")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _SGERIDs As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property SGRRIDs() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._SGRRIDs
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._SGRRIDs = value
                Me.OnPropertyChanged("SGRRIDs")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _SGRRIDs As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        ''' <summary>
        ''' ERCBFacility is a collection despite its singular name; empty means no links, never
        ''' Nothing, unless a caller assigns Nothing through the setter.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ERCBFacility() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._ERCBFacility
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._ERCBFacility = value
                Me.OnPropertyChanged("ERCBFacility")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ERCBFacility As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        ''' <summary>
        ''' Last navigation collection; same untracked empty default as the other ten.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property LandProjectNames() As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)
            Get
                Return Me._LandProjectNames
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink))
                Me._LandProjectNames = value
                Me.OnPropertyChanged("LandProjectNames")
            End Set
        End Property
        ''' <summary>
        ''' Assigning Nothing through LandProjectNames would replace this empty default, after which
        ''' enumerating it throws; the initializer only covers the starting state.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _LandProjectNames As Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink) = New Global.System.Data.Services.Client.DataServiceCollection(Of PhaseDataLink)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)

        #End Region

        ''' <summary>
        ''' Single event shared by every property of Phase. Subscribers tell changes apart by the
        ''' PropertyName in the event args, which always equals the string literal passed by that
        ''' setter.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Overridable so a subclass can add work per change. An override must still call the base
        ''' method, or the event stops being raised for every property.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' RaiseEvent does nothing when no handler is attached, so objects built by CreatePhase
            ' before any subscription do not fail. A new PropertyChangedEventArgs is allocated on
            ' each call.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class
    ''' <summary>
    ''' Keyed by DataLinkId within the "PhaseDataLinks" set. The same class fills all eleven Phase
    ''' collections, so a single link type covers every kind of reference a Phase holds.
    ''' </summary>
    <System.Data.Services.Common.EntitySetAttribute("PhaseDataLinks"), System.Data.Services.Common.DataServiceKeyAttribute("DataLinkId")> _
    Public Class PhaseDataLink
        Inherits Object
        Implements INotifyPropertyChanged

        #Region "Primitive Properties"

        ''' <summary>
        ''' Factory that sets only the non-nullable members: the key, the effective date and the
        ''' exclusion flag. LinkType, ReferenceValue, ReferenceUrl and TerminationDate stay Nothing.
        ''' Example: CreatePhaseDataLink(12, someDate, False) yields an included link with id 12 and
        ''' no termination date.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreatePhaseDataLink(ByVal dataLinkId As Integer, ByVal effectiveDate As Date, ByVal isExcludedFromCalculations As Boolean) As PhaseDataLink
            Dim phaseDataLink As New PhaseDataLink()
            phaseDataLink.DataLinkId = dataLinkId
            phaseDataLink.EffectiveDate = effectiveDate
            phaseDataLink.IsExcludedFromCalculations = isExcludedFromCalculations
            Return phaseDataLink
        End Function

        ''' <summary>
        ''' Identity used by the data service library to match this link to its server entity; the
        ''' same rules as Phase.PhaseId apply when changing it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DataLinkId() As Integer
            Get
                Return Me._DataLinkId
            End Get
            Set(ByVal value As Integer)
                ' Store-then-notify, as in Phase; no check against the current value, so repeated
                ' identical writes each notify.
                Me._DataLinkId = value
                Me.OnPropertyChanged("DataLinkId")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DataLinkId As Integer

        ''' <summary>
        ''' LinkType is free text; nothing here ties it to the Phase collection the link was placed
        ''' in.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property LinkType() As String
            Get
                Return Me._LinkType
            End Get
            Set(ByVal value As String)
                Me._LinkType = value
                Me.OnPropertyChanged("LinkType")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _LinkType As String

        ''' <summary>
        ''' ReferenceValue holds the value of the reference as a string, so numeric identifiers keep
        ''' any leading zeros or separators exactly as given.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ReferenceValue() As String
            Get
                Return Me._ReferenceValue
            End Get
            Set(ByVal value As String)
                Me._ReferenceValue = value
                Me.OnPropertyChanged("ReferenceValue")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReferenceValue As String

        ''' <summary>
        ''' ReferenceUrl is stored as a plain string; it is not parsed or checked as a Uri here.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ReferenceUrl() As String
            Get
                Return Me._ReferenceUrl
            End Get
            Set(ByVal value As String)
                Me._ReferenceUrl = value
                Me.OnPropertyChanged("ReferenceUrl")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReferenceUrl As String

        ''' <summary>
        ''' Non-nullable, so a link created with New and never assigned holds Date's default value
        ''' rather than Nothing. CreatePhaseDataLink avoids that by requiring a date.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EffectiveDate() As Date
            Get
                Return Me._EffectiveDate
            End Get
            Set(ByVal value As Date)
                Me._EffectiveDate = value
                Me.OnPropertyChanged("EffectiveDate")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _EffectiveDate As Date

        ''' <summary>
        ''' Nullable, unlike EffectiveDate, so a link can exist without an end. No check enforces
        ''' TerminationDate being on or after EffectiveDate.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property TerminationDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._TerminationDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                ' Clearing TerminationDate to Nothing raises the same notification as setting a
                ' date.
                Me._TerminationDate = value
                Me.OnPropertyChanged("TerminationDate")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _TerminationDate As Global.System.Nullable(Of Date)

        ''' <summary>
        ''' Flag stored and notified like the others; no code in these classes reads it, so any
        ''' exclusion happens wherever links are consumed.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IsExcludedFromCalculations() As Boolean
            Get
                Return Me._IsExcludedFromCalculations
            End Get
            Set(ByVal value As Boolean)
                Me._IsExcludedFromCalculations = value
                Me.OnPropertyChanged("IsExcludedFromCalculations")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IsExcludedFromCalculations As Boolean

        #End Region

        ''' <summary>
        ''' Separate from Phase's event: a change to a link inside one of Phase's collections raises
        ''' this event on the link, not Phase.PropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same overridable hook as in Phase; overrides must call the base method to keep
        ''' notifications flowing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' With no subscribers this does nothing, so links created by the factory before
            ' binding raise no errors from their initial assignments.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class
End Namespace
