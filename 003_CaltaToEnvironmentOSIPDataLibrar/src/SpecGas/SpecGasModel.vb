' Defines three client-side entity classes for an OData feed read through
' System.Data.Services.Client: a per-facility emission summary row, the emission category it
' belongs to, and a facility sector that groups facilities. The class attributes bind each class
' to a named entity set and declare its key properties. They also copy chosen properties into the
' Atom title, summary and author elements while keeping them in the entry content. Every property
' setter stores the value and then calls OnPropertyChanged, so anything bound to an instance hears
' about each assignment. Navigation collections start as empty, untracked DataServiceCollection
' instances, so reading one returns a list, not Nothing, until a caller assigns something else.
Namespace SpecGas
    
<Global.System.Data.Services.Common.EntitySetAttribute("EmissionCategorySummaries"),  _
 Global.System.Data.Services.Common.EntityPropertyMappingAttribute("EmissionCategoryName", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
 Global.System.Data.Services.Common.EntityPropertyMappingAttribute("TotalEquivalentEmissions", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
 Global.System.Data.Services.Common.EntityPropertyMappingAttribute("FacilityName", Global.System.Data.Services.Common.SyndicationItemProperty.AuthorName, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
 Global.System.Data.Services.Common.DataServiceKeyAttribute(New String() {"FacilityKey", "ReportType", "ReportingYear"})>  _
Partial Public Class EmissionCategorySummary
    Implements Global.System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' First of the three fields that make up the declared entity key, with _ReportType and
    ''' _ReportingYear. The client tells summary entities apart only by those three values, and
    ''' EmissionCategoryKey is not among them. So rows for facility 101, the same report type and
    ''' the same year count as one entity even if their categories differ.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _FacilityKey As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Regulation As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReportType As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReportingYear As Integer
    
    ''' <summary>
    ''' Nullable, and the factory has no parameter for it, so a fresh instance holds Nothing here
    ''' until the feed or a caller supplies a year.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ComplianceYear As Global.System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Date is a value type, so unless the factory or the materializer sets this field it holds
    ''' Date's default value rather than Nothing; the same holds for _ReportPeriodEndDate.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReportPeriodStartDate As Date
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReportPeriodEndDate As Date
    
    ''' <summary>
    ''' Plain integer copy of the category's key, kept beside the _EmissionCategory reference;
    ''' neither setter updates the other, so changing one leaves the other as it was.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EmissionCategoryKey As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EmissionCategoryName As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IndustryClassificationKey As Integer
    
    ''' <summary>
    ''' Nullable(Of Double) and left out of the factory, so Nothing here means no amount has been
    ''' assigned, which is distinct from a reported zero; _TotalEquivalentEmissions follows the same
    ''' rule.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalEmissions As Global.System.Nullable(Of Double)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalEquivalentEmissions As Global.System.Nullable(Of Double)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _FacilityName As String
    
    ''' <summary>
    ''' Reference to a related entity; like _EmissionCategory and _Facility it starts as Nothing and
    ''' is filled only by the feed's expanded data or by a caller assignment.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IndustryClassification As IndustryClassification
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EmissionCategory As EmissionCategory
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Facility As Facility
    
    ''' <summary>
    ''' Builds a summary from every non-nullable scalar plus the four string properties.
    ''' ComplianceYear, both emission totals and the three navigation references stay unset. Nothing
    ''' is validated: Nothing strings, a zero key or an end date before the start date are stored as
    ''' given.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateEmissionCategorySummary(ByVal facilityKey As Integer, ByVal regulation As String, ByVal reportType As String, ByVal reportingYear As Integer, ByVal reportPeriodStartDate As Date, ByVal reportPeriodEndDate As Date, ByVal emissionCategoryKey As Integer, ByVal emissionCategoryName As String, ByVal industryClassificationKey As Integer, ByVal facilityName As String) As EmissionCategorySummary
        ' The new instance has no subscribers yet, so each setter call below reaches
        ' OnPropertyChanged, finds PropertyChangedEvent empty and raises nothing.
        Dim emissionCategorySummary As EmissionCategorySummary = New EmissionCategorySummary()
        emissionCategorySummary.FacilityKey = facilityKey
        emissionCategorySummary.Regulation = regulation
        emissionCategorySummary.ReportType = reportType
        emissionCategorySummary.ReportingYear = reportingYear
        emissionCategorySummary.ReportPeriodStartDate = reportPeriodStartDate
        emissionCategorySummary.ReportPeriodEndDate = reportPeriodEndDate
        emissionCategorySummary.EmissionCategoryKey = emissionCategoryKey
        emissionCategorySummary.EmissionCategoryName = emissionCategoryName
        emissionCategorySummary.IndustryClassificationKey = industryClassificationKey
        emissionCategorySummary.FacilityName = facilityName
        Return emissionCategorySummary
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property FacilityKey() As Integer
        Get
            Return Me._FacilityKey
        End Get
        Set
            ' Setters never compare with the current value. Assigning the same FacilityKey again
            ' still raises PropertyChanged, and a listener that records changes will treat the
            ' entity as modified.
            Me._FacilityKey = value
            ' The literal must match the property name exactly, because listeners look the
            ' property up by this string. Renaming a property without changing its literal leaves
            ' listeners watching a name that no longer exists.
            Me.OnPropertyChanged("FacilityKey")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Regulation() As String
        Get
            Return Me._Regulation
        End Get
        Set
            Me._Regulation = value
            Me.OnPropertyChanged("Regulation")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReportType() As String
        Get
            Return Me._ReportType
        End Get
        Set
            Me._ReportType = value
            Me.OnPropertyChanged("ReportType")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReportingYear() As Integer
        Get
            Return Me._ReportingYear
        End Get
        Set
            Me._ReportingYear = value
            Me.OnPropertyChanged("ReportingYear")
        End Set
    End Property
    
    ''' <summary>
    ''' Kept apart from ReportingYear and may stay Nothing. Code that reads it must handle the empty
    ''' case, for example by testing HasValue, before using Value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ComplianceYear() As Global.System.Nullable(Of Integer)
        Get
            Return Me._ComplianceYear
        End Get
        Set
            Me._ComplianceYear = value
            Me.OnPropertyChanged("ComplianceYear")
        End Set
    End Property
    
    ''' <summary>
    ''' No rule ties this to ReportPeriodEndDate; each setter stores its own value independently and
    ''' raises its own notification.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReportPeriodStartDate() As Date
        Get
            Return Me._ReportPeriodStartDate
        End Get
        Set
            Me._ReportPeriodStartDate = value
            Me.OnPropertyChanged("ReportPeriodStartDate")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReportPeriodEndDate() As Date
        Get
            Return Me._ReportPeriodEndDate
        End Get
        Set
            Me._ReportPeriodEndDate = value
            Me.OnPropertyChanged("ReportPeriodEndDate")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property EmissionCategoryKey() As Integer
        Get
            Return Me._EmissionCategoryKey
        End Get
        Set
            Me._EmissionCategoryKey = value
            Me.OnPropertyChanged("EmissionCategoryKey")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property EmissionCategoryName() As String
        Get
            Return Me._EmissionCategoryName
        End Get
        Set
            Me._EmissionCategoryName = value
            Me.OnPropertyChanged("EmissionCategoryName")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IndustryClassificationKey() As Integer
        Get
            Return Me._IndustryClassificationKey
        End Get
        Set
            Me._IndustryClassificationKey = value
            Me.OnPropertyChanged("IndustryClassificationKey")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalEmissions() As Global.System.Nullable(Of Double)
        Get
            Return Me._TotalEmissions
        End Get
        Set
            Me._TotalEmissions = value
            Me.OnPropertyChanged("TotalEmissions")
        End Set
    End Property
    
    ''' <summary>
    ''' Also mapped to the Atom summary element on the class, so the value written here is what a
    ''' feed reader shows as the entry summary text.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalEquivalentEmissions() As Global.System.Nullable(Of Double)
        Get
            Return Me._TotalEquivalentEmissions
        End Get
        Set
            Me._TotalEquivalentEmissions = value
            Me.OnPropertyChanged("TotalEquivalentEmissions")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property FacilityName() As String
        Get
            Return Me._FacilityName
        End Get
        Set
            Me._FacilityName = value
            Me.OnPropertyChanged("FacilityName")
        End Set
    End Property
    
    ''' <summary>
    ''' Assigning a different classification object does not change IndustryClassificationKey.
    ''' Callers that switch the reference must set the key as well to keep the two consistent.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IndustryClassification() As IndustryClassification
        Get
            Return Me._IndustryClassification
        End Get
        Set
            Me._IndustryClassification = value
            Me.OnPropertyChanged("IndustryClassification")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property EmissionCategory() As EmissionCategory
        Get
            Return Me._EmissionCategory
        End Get
        Set
            Me._EmissionCategory = value
            Me.OnPropertyChanged("EmissionCategory")
        End Set
    End Property
    
    ''' <summary>
    ''' Reference to the facility; FacilityName and FacilityKey are stored separately and are not
    ''' refreshed from this object when it is assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Facility() As Facility
        Get
            Return Me._Facility
        End Get
        Set
            Me._Facility = value
            Me.OnPropertyChanged("Facility")
        End Set
    End Property
    
    ''' <summary>
    ''' Visual Basic keeps the handlers for this event in a hidden field named PropertyChangedEvent,
    ''' which OnPropertyChanged tests before raising.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Single point through which every setter announces a change. Because it is Protected
    ''' Overridable, a derived class can add work per change, but it has to call the base method or
    ''' listeners stop hearing about assignments.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' When no handler is attached the backing field is Nothing, and the method returns without
        ' creating event arguments.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' The sender is this instance and the argument carries the name passed in by the
            ' setter, so one handler can serve every property by switching on PropertyName.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

<Global.System.Data.Services.Common.EntitySetAttribute("EmissionCategories"),  _
 Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Key", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
 Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Name", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
 Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
Partial Public Class EmissionCategory
    Implements Global.System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' A category is identified by this single integer. Key also fills the Atom title and Name the
    ''' Atom summary, as declared on the class.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Key As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As String
    
    ''' <summary>
    ''' Created with no DataServiceContext and TrackingMode.None, so adding or removing summaries
    ''' changes only this list and records no insert, delete or link for a later save. A fresh
    ''' category therefore returns an empty list rather than Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EmissionCategorySummaries As Global.System.Data.Services.Client.DataServiceCollection(Of EmissionCategorySummary) = New Global.System.Data.Services.Client.DataServiceCollection(Of EmissionCategorySummary)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    ''' <summary>
    ''' Sets only Key and Name, so EmissionCategorySummaries keeps the empty collection from its
    ''' field initializer.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateEmissionCategory(ByVal key As Integer, ByVal name As String) As EmissionCategory
        Dim emissionCategory As EmissionCategory = New EmissionCategory()
        emissionCategory.Key = key
        emissionCategory.Name = name
        Return emissionCategory
    End Function
    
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
    Public Property EmissionCategorySummaries() As Global.System.Data.Services.Client.DataServiceCollection(Of EmissionCategorySummary)
        Get
            Return Me._EmissionCategorySummaries
        End Get
        Set
            ' Replaces the whole collection object. Handlers attached to the old collection's own
            ' change events stay on the old object, and assigning Nothing makes the getter return
            ' Nothing from then on.
            Me._EmissionCategorySummaries = value
            Me.OnPropertyChanged("EmissionCategorySummaries")
        End Set
    End Property
    
    ''' <summary>
    ''' Per-instance event; handlers added to one category are not shared with other categories or
    ''' with summary objects.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' Tests the event's hidden handler field so no event arguments are built when nobody
        ' listens.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class

<Global.System.Data.Services.Common.EntitySetAttribute("FacilitySectors"),  _
 Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Key", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
 Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Name", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
 Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
Partial Public Class FacilitySector
    Implements Global.System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Sole key of a sector, also copied into the Atom title as declared on the class.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Key As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Name As String
    
    ''' <summary>
    ''' Same untracked pattern as the category's summaries: an empty list with no context, so
    ''' changes to it are not sent anywhere unless code outside this class records them.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Facilities As Global.System.Data.Services.Client.DataServiceCollection(Of Facility) = New Global.System.Data.Services.Client.DataServiceCollection(Of Facility)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
    
    ''' <summary>
    ''' Sets Key and Name through the setters; Facilities keeps its initial empty collection.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateFacilitySector(ByVal key As Integer, ByVal name As String) As FacilitySector
        Dim facilitySector As FacilitySector = New FacilitySector()
        facilitySector.Key = key
        facilitySector.Name = name
        Return facilitySector
    End Function
    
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
    Public Property Facilities() As Global.System.Data.Services.Client.DataServiceCollection(Of Facility)
        Get
            Return Me._Facilities
        End Get
        Set
            ' Stores the new collection reference as given, including Nothing, before announcing
            ' the change under the name "Facilities".
            Me._Facilities = value
            Me.OnPropertyChanged("Facilities")
        End Set
    End Property
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' Same guard as the other classes: the event is raised only when at least one handler is
        ' attached.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class
End Namespace
