Option Strict Off
Option Explicit On

Imports System
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Services.Client
Imports System.Data.Services.Common

Namespace SpecGas
    
    '''<summary>
    '''There are no comments for Facilities in the schema.
    '''</summary>
    <EntitySetAttribute("Facilities"),  _
     EntityPropertyMappingAttribute("Name", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("ReportingCompany", SyndicationItemProperty.AuthorName, SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("StartupDate", SyndicationItemProperty.Published, SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("LocationDescription", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, true),  _
     DataServiceKeyAttribute("Key")>  _
    Public Class Facility
        Inherits Object
        Implements INotifyPropertyChanged
        
        '''<summary>
        '''Create a new Facility object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        '''<param name="name">Initial value of Name.</param>
        '''<param name="type">Initial value of Type.</param>
        '''<param name="reportingCompany">Initial value of ReportingCompany.</param>
        '''<param name="ePEAApprovalNumbers">Initial value of EPEAApprovalNumbers.</param>
        '''<param name="nPRIIDs">Initial value of NPRIIDs.</param>
        '''<param name="locationDescription">Initial value of LocationDescription.</param>
        '''<param name="municipalityName">Initial value of MunicipalityName.</param>
        '''<param name="postalZipCode">Initial value of PostalZipCode.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateFacility(ByVal key As Integer, ByVal name As String, ByVal type As String, ByVal reportingCompany As String, ByVal ePEAApprovalNumbers As String, ByVal nPRIIDs As String, ByVal locationDescription As String, ByVal municipalityName As String, ByVal postalZipCode As String) As Facility
            ' Only the parameters listed here are set. Every other String property stays Nothing,
            ' every Nullable property has no value, and the four navigation collections stay empty
            ' as their initialisers left them. No argument is checked, so Nothing or empty strings
            ' are stored as given. Each assignment calls OnPropertyChanged, but nothing can have
            ' subscribed to a brand new object yet, so no event reaches anyone during
            ' construction. The result is not attached to any DataServiceContext and must be added
            ' to one before it can be saved.
            Dim newFacility As Facility = New Facility()
            newFacility.Key = key
            newFacility.Name = name
            newFacility.Type = type
            newFacility.ReportingCompany = reportingCompany
            newFacility.EPEAApprovalNumbers = ePEAApprovalNumbers
            newFacility.NPRIIDs = nPRIIDs
            newFacility.LocationDescription = locationDescription
            newFacility.MunicipalityName = municipalityName
            newFacility.PostalZipCode = postalZipCode
            Return newFacility
        End Function
        
        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                ' Every setter in this class stores first and then notifies. The notification
                ' fires even when the new value equals the old one. A DataServiceCollection
                ' tracking this entity therefore treats any assignment, even one that changes
                ' nothing, as an update. No setter validates its input. Key is the property named
                ' in DataServiceKeyAttribute, so renaming it means renaming that attribute
                ' argument too.
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        '''<summary>
        '''There are no comments for Property Name in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                ' Name is mapped by EntityPropertyMappingAttribute to the feed entry title, with
                ' keepInContent set to true. The value is therefore written both to the title and
                ' to the entry's properties. Renaming this property requires changing the mapping
                ' string to match.
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String
        
        '''<summary>
        '''There are no comments for Property Type in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Type() As String
            Get
                Return Me._Type
            End Get
            Set
                Me._Type = value
                Me.OnPropertyChanged("Type")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Type As String
        
        '''<summary>
        '''There are no comments for Property SGERID in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SGERID() As String
            Get
                Return Me._SGERID
            End Get
            Set
                Me._SGERID = value
                Me.OnPropertyChanged("SGERID")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _SGERID As String
        
        '''<summary>
        '''There are no comments for Property SGRRID in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SGRRID() As String
            Get
                Return Me._SGRRID
            End Get
            Set
                Me._SGRRID = value
                Me.OnPropertyChanged("SGRRID")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _SGRRID As String
        
        '''<summary>
        '''There are no comments for Property ReportingCompany in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReportingCompany() As String
            Get
                Return Me._ReportingCompany
            End Get
            Set
                ' ReportingCompany is mapped to the feed entry's author name and is also kept in
                ' content. The mapping string must follow any rename.
                Me._ReportingCompany = value
                Me.OnPropertyChanged("ReportingCompany")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReportingCompany As String
        
        '''<summary>
        '''There are no comments for Property EPEAApprovalNumbers in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EPEAApprovalNumbers() As String
            Get
                Return Me._EPEAApprovalNumbers
            End Get
            Set
                Me._EPEAApprovalNumbers = value
                Me.OnPropertyChanged("EPEAApprovalNumbers")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EPEAApprovalNumbers As String
        
        '''<summary>
        '''There are no comments for Property NPRIIDs in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property NPRIIDs() As String
            Get
                Return Me._NPRIIDs
            End Get
            Set
                Me._NPRIIDs = value
                Me.OnPropertyChanged("NPRIIDs")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _NPRIIDs As String
        
        '''<summary>
        '''There are no comments for Property StartupDate in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StartupDate() As Nullable(Of Date)
            Get
                Return Me._StartupDate
            End Get
            Set
                ' StartupDate is mapped to the feed entry's published element and is also kept in
                ' content. Being Nullable, it may carry no value at all, which is distinct from
                ' any real date.
                Me._StartupDate = value
                Me.OnPropertyChanged("StartupDate")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StartupDate As Nullable(Of Date)
        
        '''<summary>
        '''There are no comments for Property LocationDescription in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LocationDescription() As String
            Get
                Return Me._LocationDescription
            End Get
            Set
                ' LocationDescription is mapped to the feed entry's summary and is also kept in
                ' content. The mapping string must follow any rename.
                Me._LocationDescription = value
                Me.OnPropertyChanged("LocationDescription")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LocationDescription As String
        
        '''<summary>
        '''There are no comments for Property LegalLocationDescription in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LegalLocationDescription() As String
            Get
                Return Me._LegalLocationDescription
            End Get
            Set
                Me._LegalLocationDescription = value
                Me.OnPropertyChanged("LegalLocationDescription")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LegalLocationDescription As String
        
        '''<summary>
        '''There are no comments for Property MunicipalityName in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MunicipalityName() As String
            Get
                Return Me._MunicipalityName
            End Get
            Set
                Me._MunicipalityName = value
                Me.OnPropertyChanged("MunicipalityName")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MunicipalityName As String
        
        '''<summary>
        '''There are no comments for Property PostalZipCode in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PostalZipCode() As String
            Get
                Return Me._PostalZipCode
            End Get
            Set
                Me._PostalZipCode = value
                Me.OnPropertyChanged("PostalZipCode")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PostalZipCode As String
        
        '''<summary>
        '''There are no comments for Property Meridian in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Meridian() As Nullable(Of Integer)
            Get
                Return Me._Meridian
            End Get
            Set
                ' Meridian, Range, Township, Section, LegalSubdivision and LincNumber are Nullable
                ' Integers. An unset value has no value rather than being 0, so 0 remains a real,
                ' distinguishable number. Callers must check HasValue before reading Value.
                Me._Meridian = value
                Me.OnPropertyChanged("Meridian")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Meridian As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property Range in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Range() As Nullable(Of Integer)
            Get
                Return Me._Range
            End Get
            Set
                Me._Range = value
                Me.OnPropertyChanged("Range")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Range As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property Township in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Township() As Nullable(Of Integer)
            Get
                Return Me._Township
            End Get
            Set
                Me._Township = value
                Me.OnPropertyChanged("Township")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Township As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property Section in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Section() As Nullable(Of Integer)
            Get
                Return Me._Section
            End Get
            Set
                Me._Section = value
                Me.OnPropertyChanged("Section")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Section As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property QuarterSection in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property QuarterSection() As String
            Get
                Return Me._QuarterSection
            End Get
            Set
                Me._QuarterSection = value
                Me.OnPropertyChanged("QuarterSection")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _QuarterSection As String
        
        '''<summary>
        '''There are no comments for Property Quadrant in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Quadrant() As String
            Get
                Return Me._Quadrant
            End Get
            Set
                Me._Quadrant = value
                Me.OnPropertyChanged("Quadrant")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Quadrant As String
        
        '''<summary>
        '''There are no comments for Property QuarterQuadrant in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property QuarterQuadrant() As String
            Get
                Return Me._QuarterQuadrant
            End Get
            Set
                Me._QuarterQuadrant = value
                Me.OnPropertyChanged("QuarterQuadrant")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _QuarterQuadrant As String
        
        '''<summary>
        '''There are no comments for Property LegalSubdivision in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LegalSubdivision() As Nullable(Of Integer)
            Get
                Return Me._LegalSubdivision
            End Get
            Set
                Me._LegalSubdivision = value
                Me.OnPropertyChanged("LegalSubdivision")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LegalSubdivision As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property PlanNumber in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PlanNumber() As String
            Get
                Return Me._PlanNumber
            End Get
            Set
                Me._PlanNumber = value
                Me.OnPropertyChanged("PlanNumber")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PlanNumber As String
        
        '''<summary>
        '''There are no comments for Property LotNumber in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LotNumber() As String
            Get
                Return Me._LotNumber
            End Get
            Set
                Me._LotNumber = value
                Me.OnPropertyChanged("LotNumber")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LotNumber As String
        
        '''<summary>
        '''There are no comments for Property LincNumber in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LincNumber() As Nullable(Of Integer)
            Get
                Return Me._LincNumber
            End Get
            Set
                Me._LincNumber = value
                Me.OnPropertyChanged("LincNumber")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LincNumber As Nullable(Of Integer)
        
        '''<summary>
        '''There are no comments for Property Latitude in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Latitude() As Nullable(Of Double)
            Get
                Return Me._Latitude
            End Get
            Set
                ' An unset coordinate is a Nullable with no value rather than 0.0, so 0.0 stays a
                ' real position. The setter does no range check on either coordinate.
                Me._Latitude = value
                Me.OnPropertyChanged("Latitude")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Latitude As Nullable(Of Double)
        
        '''<summary>
        '''There are no comments for Property Longitude in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Longitude() As Nullable(Of Double)
            Get
                Return Me._Longitude
            End Get
            Set
                Me._Longitude = value
                Me.OnPropertyChanged("Longitude")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Longitude As Nullable(Of Double)
        
        '''<summary>
        '''There are no comments for Property LicenseNumbers in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LicenseNumbers() As String
            Get
                Return Me._LicenseNumbers
            End Get
            Set
                Me._LicenseNumbers = value
                Me.OnPropertyChanged("LicenseNumbers")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LicenseNumbers As String
        
        '''<summary>
        '''There are no comments for PollutantSummaries in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PollutantSummaries() As DataServiceCollection(Of PollutantSummary)
            Get
                Return Me._PollutantSummaries
            End Get
            Set
                ' Replacing the collection raises one change for the whole property, and items in
                ' the old collection are not carried over. Nothing is accepted here, after which
                ' readers get Nothing instead of an empty collection.
                Me._PollutantSummaries = value
                Me.OnPropertyChanged("PollutantSummaries")
            End Set
        End Property
        ''' <summary>
        ''' Starts empty, with no context and TrackingMode.None. Adding or removing items here is
        ''' not reported to any DataServiceContext, so links must be recorded on the context
        ''' separately to be saved.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PollutantSummaries As DataServiceCollection(Of PollutantSummary) = New DataServiceCollection(Of PollutantSummary)(Nothing, TrackingMode.None)
        
        '''<summary>
        '''There are no comments for OilSandsAnnualSummaries in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property OilSandsAnnualSummaries() As DataServiceCollection(Of OilSandsAnnualSummary)
            Get
                Return Me._OilSandsAnnualSummaries
            End Get
            Set
                Me._OilSandsAnnualSummaries = value
                Me.OnPropertyChanged("OilSandsAnnualSummaries")
            End Set
        End Property
        ''' <summary>
        ''' Like PollutantSummaries, this starts empty, untracked and without a context.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _OilSandsAnnualSummaries As DataServiceCollection(Of OilSandsAnnualSummary) = New DataServiceCollection(Of OilSandsAnnualSummary)(Nothing, TrackingMode.None)
        
        '''<summary>
        '''There are no comments for EmissionCategorySummaries in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EmissionCategorySummaries() As DataServiceCollection(Of EmissionCategorySummary)
            Get
                Return Me._EmissionCategorySummaries
            End Get
            Set
                Me._EmissionCategorySummaries = value
                Me.OnPropertyChanged("EmissionCategorySummaries")
            End Set
        End Property
        ''' <summary>
        ''' Like PollutantSummaries, this starts empty, untracked and without a context.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EmissionCategorySummaries As DataServiceCollection(Of EmissionCategorySummary) = New DataServiceCollection(Of EmissionCategorySummary)(Nothing, TrackingMode.None)
        
        '''<summary>
        '''There are no comments for FacilitySectors in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property FacilitySectors() As DataServiceCollection(Of FacilitySector)
            Get
                Return Me._FacilitySectors
            End Get
            Set
                Me._FacilitySectors = value
                Me.OnPropertyChanged("FacilitySectors")
            End Set
        End Property
        ''' <summary>
        ''' Like PollutantSummaries, this starts empty, untracked and without a context.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FacilitySectors As DataServiceCollection(Of FacilitySector) = New DataServiceCollection(Of FacilitySector)(Nothing, TrackingMode.None)
        
        ''' <summary>
        ''' Declaring the event makes VB generate the PropertyChangedEvent field that
        ''' OnPropertyChanged tests. A subclass overriding OnPropertyChanged without calling the
        ''' base method stops all notifications for this entity.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''Called by property setters to indicate changes in value.
        '''</summary>
        '''<param name="property">The property that has a new value.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is the hidden delegate field that VB creates for the
            ' PropertyChanged event. Testing it first avoids building a PropertyChangedEventArgs
            ' when nobody listens. RaiseEvent alone already does nothing when there are no
            ' handlers, so dropping this test would change only the allocation, not the behaviour.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                ' Handlers run synchronously on the thread that called the setter, after the field
                ' already holds the new value, so a handler reading the property sees the new
                ' value. An exception thrown by a handler propagates out of the setter, and the
                ' field stays changed.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    '''<summary>
    '''There are no comments for Industry_x0020_Classifications in the schema.
    '''</summary>
    <EntitySetAttribute("IndustryClassifications"),  _
     EntityPropertyMappingAttribute("Sector", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("NAICSCode", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, true),  _
     DataServiceKeyAttribute("Key")>  _
    Public Class IndustryClassification
        Inherits Object
        Implements INotifyPropertyChanged
        
        '''<summary>
        '''Create a new Industry_x0020_Classifications object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        '''<param name="sector">Initial value of Sector.</param>
        '''<param name="subSector">Initial value of SubSector.</param>
        '''<param name="industryGroup">Initial value of IndustryGroup.</param>
        '''<param name="industry">Initial value of Industry.</param>
        '''<param name="nAICSCode">Initial value of NAICSCode.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateIndustryClassification(ByVal key As Integer, ByVal sector As String, ByVal subSector As String, ByVal industryGroup As String, ByVal industry As String, ByVal nAICSCode As Integer) As IndustryClassification
            ' Unlike Facility, every scalar property of this class is a parameter, so a created
            ' object has all of them set. The navigation collections still start empty. No
            ' argument is checked, and each assignment's notification reaches no one because
            ' nothing has subscribed yet. The object is not attached to a context.
            Dim industry_x0020_Classification As IndustryClassification = New IndustryClassification()
            industry_x0020_Classification.Key = key
            industry_x0020_Classification.Sector = sector
            industry_x0020_Classification.SubSector = subSector
            industry_x0020_Classification.IndustryGroup = industryGroup
            industry_x0020_Classification.Industry = industry
            ' NAICSCode is an Integer, so a code is held as a number. Any leading zeros in a
            ' textual form are not kept, and an unset code reads as 0.
            industry_x0020_Classification.NAICSCode = nAICSCode
            Return industry_x0020_Classification
        End Function
        
        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                ' As in Facility, Key is the property named in DataServiceKeyAttribute. Renaming
                ' it means renaming that attribute argument too. The setter notifies even when the
                ' value is unchanged.
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        '''<summary>
        '''There are no comments for Property Sector in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Sector() As String
            Get
                Return Me._Sector
            End Get
            Set
                ' Sector is mapped to the feed entry's summary and is also kept in content. The
                ' mapping string must follow any rename.
                Me._Sector = value
                Me.OnPropertyChanged("Sector")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Sector As String
        
        '''<summary>
        '''There are no comments for Property SubSector in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SubSector() As String
            Get
                Return Me._SubSector
            End Get
            Set
                Me._SubSector = value
                Me.OnPropertyChanged("SubSector")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _SubSector As String
        
        '''<summary>
        '''There are no comments for Property IndustryGroup in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property IndustryGroup() As String
            Get
                Return Me._IndustryGroup
            End Get
            Set
                Me._IndustryGroup = value
                Me.OnPropertyChanged("IndustryGroup")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _IndustryGroup As String
        
        '''<summary>
        '''There are no comments for Property Industry in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Industry() As String
            Get
                Return Me._Industry
            End Get
            Set
                Me._Industry = value
                Me.OnPropertyChanged("Industry")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Industry As String
        
        '''<summary>
        '''There are no comments for Property NAICSCode in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property NAICSCode() As Integer
            Get
                Return Me._NAICSCode
            End Get
            Set
                ' NAICSCode is mapped to the feed entry title as plain text, so the integer
                ' appears there in its text form, for example 211 as "211". It is also kept in the
                ' entry's properties.
                Me._NAICSCode = value
                Me.OnPropertyChanged("NAICSCode")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _NAICSCode As Integer
        
        '''<summary>
        '''There are no comments for PollutantSummaries in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PollutantSummaries() As DataServiceCollection(Of PollutantSummary)
            Get
                Return Me._PollutantSummaries
            End Get
            Set
                ' Replacing the collection raises one change for the whole property, and the old
                ' collection's items are not carried over. Nothing is accepted here.
                Me._PollutantSummaries = value
                Me.OnPropertyChanged("PollutantSummaries")
            End Set
        End Property
        ''' <summary>
        ''' Starts empty, with no context and TrackingMode.None. Changes to it are not reported to
        ''' any DataServiceContext, so links must be recorded on the context separately.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PollutantSummaries As DataServiceCollection(Of PollutantSummary) = New DataServiceCollection(Of PollutantSummary)(Nothing, TrackingMode.None)
        
        '''<summary>
        '''There are no comments for EmissionCategorySummaries in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EmissionCategorySummaries() As DataServiceCollection(Of EmissionCategorySummary)
            Get
                Return Me._EmissionCategorySummaries
            End Get
            Set
                Me._EmissionCategorySummaries = value
                Me.OnPropertyChanged("EmissionCategorySummaries")
            End Set
        End Property
        ''' <summary>
        ''' Like PollutantSummaries here, this starts empty, untracked and without a context.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EmissionCategorySummaries As DataServiceCollection(Of EmissionCategorySummary) = New DataServiceCollection(Of EmissionCategorySummary)(Nothing, TrackingMode.None)
        
        '''<summary>
        '''There are no comments for OilSandsAnnualSummaries in the schema.
        '''</summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property OilSandsAnnualSummaries() As DataServiceCollection(Of OilSandsAnnualSummary)
            Get
                Return Me._OilSandsAnnualSummaries
            End Get
            Set
                Me._OilSandsAnnualSummaries = value
                Me.OnPropertyChanged("OilSandsAnnualSummaries")
            End Set
        End Property
        ''' <summary>
        ''' Like PollutantSummaries here, this starts empty, untracked and without a context.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _OilSandsAnnualSummaries As DataServiceCollection(Of OilSandsAnnualSummary) = New DataServiceCollection(Of OilSandsAnnualSummary)(Nothing, TrackingMode.None)
        
        ''' <summary>
        ''' Declaring the event makes VB generate the PropertyChangedEvent field that
        ''' OnPropertyChanged tests.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''Called by property setters to indicate changes in value.
        '''</summary>
        '''<param name="property">The property that has a new value.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Testing the hidden delegate field only skips building the event arguments when there
            ' are no listeners. RaiseEvent would already do nothing in that case.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                ' Handlers run synchronously after the field already holds the new value. An
                ' exception from a handler leaves the field changed and propagates to the caller
                ' of the setter.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
End Namespace
