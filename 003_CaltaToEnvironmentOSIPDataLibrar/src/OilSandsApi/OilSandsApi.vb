' Defines two client-side entity classes for an OData service reached through the WCF Data
' Services client: one holds yearly summaries broken down by industry type, the other holds yearly
' production totals. Each class keeps one private field per property. Every setter stores the
' value, then calls OnPropertyChanged with the property's own name, which raises PropertyChanged
' so bindings and change-tracking collections see the edit. The class attributes give the client
' the key property and the entity set name each type maps to. A shared factory on each class
' builds an instance with the required non-nullable values and leaves all others at their
' defaults. Neither class checks ranges or relations between values; each holds whatever the
' service or caller supplies.
Option Strict On
Option Explicit On

Imports System
Imports System.Data.Services.Common

Namespace OilSandsApi

    ''' <summary>
    ''' The key attribute makes YearlyIndustryTypeSummaryId the value the client uses to identify an
    ''' instance and to build its entity URI, so two objects with the same id stand for the same
    ''' service entity. The entity set attribute ties the type to the set named
    ''' YearlySummariesByIndustryType.
    ''' </summary>
    <System.Data.Services.Common.DataServiceKeyAttribute("YearlyIndustryTypeSummaryId"),  _
     System.Data.Services.Common.EntitySetAttribute("YearlySummariesByIndustryType")>  _
    Public Class YearlySummaryByIndustryType
        Implements System.ComponentModel.INotifyPropertyChanged
        
        #Region "Primitive Properties"
        
        ''' <summary>
        ''' Key value. As a non-nullable Integer it starts at 0, so an instance built with New and
        ''' never assigned carries key 0 until something sets it.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property YearlyIndustryTypeSummaryId() As Integer
            Get
                Return Me._YearlyIndustryTypeSummaryId
            End Get
            Set
                ' Every property in this class follows this pattern: store first, then notify, so
                ' a handler that reads the property back sees the new value. The old value is not
                ' compared, so assigning the same value again still raises the event.
                Me._YearlyIndustryTypeSummaryId = value
                ' The string must equal the property name exactly, because listeners resolve it by
                ' name. If it differs, bound views keep showing the old value.
                Me.OnPropertyChanged("YearlyIndustryTypeSummaryId")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _YearlyIndustryTypeSummaryId As Integer
        
        ''' <summary>
        ''' Year is a plain Integer here, unlike the String Year in YearlyTotalProduction. The two
        ''' types cannot be matched on Year without converting one side.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Year() As Integer
            Get
                Return Me._Year
            End Get
            Set
                Me._Year = value
                Me.OnPropertyChanged("Year")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Year As Integer
        
        ''' <summary>
        ''' IndustryType is the only String in this class. It starts as Nothing and the factory does
        ''' not set it, so code that reads it must allow for Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property IndustryType() As String
            Get
                Return Me._IndustryType
            End Get
            Set
                Me._IndustryType = value
                Me.OnPropertyChanged("IndustryType")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _IndustryType As String
        
        ''' <summary>
        ''' Nullable(Of Decimal) lets the service leave this measure empty. Nothing means no value
        ''' was supplied, which differs from 0, so callers that sum these values must decide how to
        ''' treat Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property BrackishWaterUse() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._BrackishWaterUse
            End Get
            Set
                ' The field is written before the notification, as in every setter. A Nothing
                ' value is stored and announced like any other.
                Me._BrackishWaterUse = value
                Me.OnPropertyChanged("BrackishWaterUse")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _BrackishWaterUse As Global.System.Nullable(Of Decimal)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property FreshWaterUse() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._FreshWaterUse
            End Get
            Set
                ' FreshWaterUse is stored separately from BrackishWaterUse. No total use field is
                ' kept in this class, so any combined figure must be computed by the caller.
                Me._FreshWaterUse = value
                Me.OnPropertyChanged("FreshWaterUse")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FreshWaterUse As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Diversion and return are stored independently, and no net figure is computed here. In
        ''' VB, arithmetic on Nullable(Of Decimal) yields Nothing if either side is Nothing, so 50
        ''' minus Nothing gives Nothing, not 50.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property WaterDiversion() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._WaterDiversion
            End Get
            Set
                Me._WaterDiversion = value
                Me.OnPropertyChanged("WaterDiversion")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _WaterDiversion As Global.System.Nullable(Of Decimal)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property WaterReturn() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._WaterReturn
            End Get
            Set
                Me._WaterReturn = value
                Me.OnPropertyChanged("WaterReturn")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _WaterReturn As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Production is non-nullable, like the key and Year, and defaults to 0. The factory takes
        ''' it as an argument so an instance built that way always carries a supplied value.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Production() As Decimal
            Get
                Return Me._Production
            End Get
            Set
                Me._Production = value
                Me.OnPropertyChanged("Production")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Production As Decimal
        
        ''' <summary>
        ''' The intensity values are stored as received; none is derived from the use figures and
        ''' Production in this class. Changing FreshWaterUse or Production leaves this value as it
        ''' was.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property FreshWaterUseIntensity() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._FreshWaterUseIntensity
            End Get
            Set
                Me._FreshWaterUseIntensity = value
                Me.OnPropertyChanged("FreshWaterUseIntensity")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FreshWaterUseIntensity As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' BrackishWaterUseIntensity is stored separately and can be Nothing while
        ''' FreshWaterUseIntensity holds a value, or the other way round.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property BrackishWaterUseIntensity() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._BrackishWaterUseIntensity
            End Get
            Set
                Me._BrackishWaterUseIntensity = value
                Me.OnPropertyChanged("BrackishWaterUseIntensity")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _BrackishWaterUseIntensity As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' TotalWaterUseIntensity is not recalculated from the fresh and brackish intensities. All
        ''' three are set independently and may disagree if the service sends inconsistent data.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalWaterUseIntensity() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalWaterUseIntensity
            End Get
            Set
                Me._TotalWaterUseIntensity = value
                Me.OnPropertyChanged("TotalWaterUseIntensity")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalWaterUseIntensity As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Total and component emissions are separate fields. Nothing checks that
        ''' GHGFromElectricity and GHGFromProduction add up to TotalGHGEmissions.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalGHGEmissions() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalGHGEmissions
            End Get
            Set
                Me._TotalGHGEmissions = value
                Me.OnPropertyChanged("TotalGHGEmissions")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalGHGEmissions As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' GHGFromElectricity has its own field and notification. Setting it does not raise a
        ''' change for TotalGHGEmissions, so views showing the total are not told to refresh.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property GHGFromElectricity() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._GHGFromElectricity
            End Get
            Set
                Me._GHGFromElectricity = value
                Me.OnPropertyChanged("GHGFromElectricity")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _GHGFromElectricity As Global.System.Nullable(Of Decimal)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property GHGFromProduction() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._GHGFromProduction
            End Get
            Set
                Me._GHGFromProduction = value
                Me.OnPropertyChanged("GHGFromProduction")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _GHGFromProduction As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' CogenEfficiencyCredit is a Decimal, unlike the whole-number counts that follow it.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CogenEfficiencyCredit() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._CogenEfficiencyCredit
            End Get
            Set
                Me._CogenEfficiencyCredit = value
                Me.OnPropertyChanged("CogenEfficiencyCredit")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CogenEfficiencyCredit As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The counts from here through OffsetsSubmitted are Nullable(Of Integer), so they cannot
        ''' hold fractional values. CreditsRequired and the compliance totals after them switch back
        ''' to Decimal.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EPCsGenerated() As Global.System.Nullable(Of Integer)
            Get
                Return Me._EPCsGenerated
            End Get
            Set
                Me._EPCsGenerated = value
                Me.OnPropertyChanged("EPCsGenerated")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EPCsGenerated As Global.System.Nullable(Of Integer)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EPCsRetired() As Global.System.Nullable(Of Integer)
            Get
                Return Me._EPCsRetired
            End Get
            Set
                Me._EPCsRetired = value
                Me.OnPropertyChanged("EPCsRetired")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EPCsRetired As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' FundCreditsPurchased and OffsetsSubmitted are separate counts with no sum kept here.
        ''' Comparing them with CreditsRequired means mixing Integer and Decimal values, which VB
        ''' widens to Decimal.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property FundCreditsPurchased() As Global.System.Nullable(Of Integer)
            Get
                Return Me._FundCreditsPurchased
            End Get
            Set
                Me._FundCreditsPurchased = value
                Me.OnPropertyChanged("FundCreditsPurchased")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FundCreditsPurchased As Global.System.Nullable(Of Integer)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property OffsetsSubmitted() As Global.System.Nullable(Of Integer)
            Get
                Return Me._OffsetsSubmitted
            End Get
            Set
                Me._OffsetsSubmitted = value
                Me.OnPropertyChanged("OffsetsSubmitted")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _OffsetsSubmitted As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' CreditsRequired is a Decimal, so it can be fractional while the credit counts above are
        ''' whole numbers.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CreditsRequired() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._CreditsRequired
            End Get
            Set
                Me._CreditsRequired = value
                Me.OnPropertyChanged("CreditsRequired")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CreditsRequired As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' TotalCompliance is stored as given and is not computed from the credit and offset counts
        ''' above.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalCompliance() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalCompliance
            End Get
            Set
                Me._TotalCompliance = value
                Me.OnPropertyChanged("TotalCompliance")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalCompliance As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' EmissionsNetCompliance is likewise stored, not derived. Changing TotalGHGEmissions or
        ''' TotalCompliance does not update it.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EmissionsNetCompliance() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._EmissionsNetCompliance
            End Get
            Set
                Me._EmissionsNetCompliance = value
                Me.OnPropertyChanged("EmissionsNetCompliance")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EmissionsNetCompliance As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The lowercase i in Emissionsintensity is part of the public name, and the notification
        ''' string in the setter repeats it exactly. Renaming one without the other breaks change
        ''' notification for this property.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Emissionsintensity() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Emissionsintensity
            End Get
            Set
                Me._Emissionsintensity = value
                Me.OnPropertyChanged("Emissionsintensity")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Emissionsintensity As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The production totals from here to the end of the region are nullable and separate from
        ''' the non-nullable Production above. Nothing here keeps them consistent with it.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalBitumen() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalBitumen
            End Get
            Set
                Me._TotalBitumen = value
                Me.OnPropertyChanged("TotalBitumen")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalBitumen As Global.System.Nullable(Of Decimal)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalSyntheticCrudeOil() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalSyntheticCrudeOil
            End Get
            Set
                Me._TotalSyntheticCrudeOil = value
                Me.OnPropertyChanged("TotalSyntheticCrudeOil")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalSyntheticCrudeOil As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' TotalMarketableInSituBitumen is a separate field from TotalBitumen, and neither is
        ''' computed from the other.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalMarketableInSituBitumen() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalMarketableInSituBitumen
            End Get
            Set
                Me._TotalMarketableInSituBitumen = value
                Me.OnPropertyChanged("TotalMarketableInSituBitumen")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalMarketableInSituBitumen As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' TotalMarketableOilSandsProduction is not computed from TotalSyntheticCrudeOil and
        ''' TotalMarketableInSituBitumen. All of them are set one by one, and any may be Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalMarketableOilSandsProduction() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalMarketableOilSandsProduction
            End Get
            Set
                Me._TotalMarketableOilSandsProduction = value
                Me.OnPropertyChanged("TotalMarketableOilSandsProduction")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalMarketableOilSandsProduction As Global.System.Nullable(Of Decimal)
        
        #End Region
        
        #Region "Factory Method"
        
        ''' <summary>
        ''' Create a new YearlySummaryByIndustryType object.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateYearlySummaryByIndustryType(ByVal yearlyIndustryTypeSummaryId As Integer, ByVal year As Integer, ByVal production As Decimal) As YearlySummaryByIndustryType
            ' Creates the object with the parameterless constructor, then assigns through the
            ' setters. No handler can be attached yet, so the notifications raised here reach no
            ' one. For example, CreateYearlySummaryByIndustryType(7, 2012, 100.5D) gives id 7,
            ' Year 2012 and Production 100.5, with IndustryType and every nullable measure left as
            ' Nothing.
            Dim summary As New YearlySummaryByIndustryType()
            summary.YearlyIndustryTypeSummaryId = yearlyIndustryTypeSummaryId
            summary.Year = year
            summary.Production = production
            Return summary
        End Function
        
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        ''' <summary>
        ''' The event required by INotifyPropertyChanged. VB backs it with a hidden
        ''' PropertyChangedEvent field, which OnPropertyChanged reads.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter passes through here. Because it is Protected Overridable, a derived class
        ''' can intercept or extend notification for all properties in one place.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Reads the event's backing delegate so the event arguments are only allocated when at
            ' least one handler is attached.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
        #End Region
        
    End Class

End Namespace

Namespace OilSandsApi

    ''' <summary>
    ''' Keyed on Year_Int_Sort rather than Year. Because Year is a String, this integer is what
    ''' identifies the row and what the client puts in entity URIs for the YearlyTotalProduction
    ''' set.
    ''' </summary>
    <System.Data.Services.Common.DataServiceKeyAttribute("Year_Int_Sort"),  _
     System.Data.Services.Common.EntitySetAttribute("YearlyTotalProduction")>  _
    Public Class YearlyTotalProduction
        Implements System.ComponentModel.INotifyPropertyChanged
        
        #Region "Primitive Properties"
        
        ''' <summary>
        ''' Non-nullable key that starts at 0 until assigned. The factory sets only this property.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Year_Int_Sort() As Integer
            Get
                Return Me._Year_Int_Sort
            End Get
            Set
                ' Same store-then-notify pattern as the first class: the field is written before
                ' PropertyChanged fires, and the old value is not compared.
                Me._Year_Int_Sort = value
                Me.OnPropertyChanged("Year_Int_Sort")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Year_Int_Sort As Integer
        
        ''' <summary>
        ''' Year is kept as text. This class neither parses it nor checks that it matches
        ''' Year_Int_Sort, so the two may disagree if the service sends them that way.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Year() As String
            Get
                Return Me._Year
            End Get
            Set
                Me._Year = value
                Me.OnPropertyChanged("Year")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Year As String
        
        ''' <summary>
        ''' Each production category has two fields, one ending in M3 and one in BBL. They are
        ''' stored separately with no conversion between them, so updating one leaves its partner
        ''' unchanged.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalThermalInSituBitumenM3() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalThermalInSituBitumenM3
            End Get
            Set
                Me._TotalThermalInSituBitumenM3 = value
                Me.OnPropertyChanged("TotalThermalInSituBitumenM3")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalThermalInSituBitumenM3 As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The BBL partner of the thermal in-situ value. It can be Nothing while the M3 value is
        ''' set, and the reverse.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalThermalInSituBitumenBBL() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalThermalInSituBitumenBBL
            End Get
            Set
                Me._TotalThermalInSituBitumenBBL = value
                Me.OnPropertyChanged("TotalThermalInSituBitumenBBL")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalThermalInSituBitumenBBL As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The primary bitumen pair follows the same M3 and BBL layout as the thermal pair.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalPrimaryBitumenM3() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalPrimaryBitumenM3
            End Get
            Set
                Me._TotalPrimaryBitumenM3 = value
                Me.OnPropertyChanged("TotalPrimaryBitumenM3")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalPrimaryBitumenM3 As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Like every production value in this class, this can be Nothing, so a year without a
        ''' primary figure holds Nothing rather than 0.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalPrimaryBitumenBBL() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalPrimaryBitumenBBL
            End Get
            Set
                Me._TotalPrimaryBitumenBBL = value
                Me.OnPropertyChanged("TotalPrimaryBitumenBBL")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalPrimaryBitumenBBL As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The conventional bitumen pair repeats the layout. Nothing here adds the categories into
        ''' a total.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalConventionalBitumenM3() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalConventionalBitumenM3
            End Get
            Set
                Me._TotalConventionalBitumenM3 = value
                Me.OnPropertyChanged("TotalConventionalBitumenM3")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalConventionalBitumenM3 As Global.System.Nullable(Of Decimal)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalConventionalBitumenBBL() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalConventionalBitumenBBL
            End Get
            Set
                Me._TotalConventionalBitumenBBL = value
                Me.OnPropertyChanged("TotalConventionalBitumenBBL")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalConventionalBitumenBBL As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The mining totals use the same pair layout. A new category means adding both fields,
        ''' both setters and the matching notification names.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalMiningBitumenM3() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalMiningBitumenM3
            End Get
            Set
                Me._TotalMiningBitumenM3 = value
                Me.OnPropertyChanged("TotalMiningBitumenM3")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalMiningBitumenM3 As Global.System.Nullable(Of Decimal)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalMiningBitumenBBL() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalMiningBitumenBBL
            End Get
            Set
                Me._TotalMiningBitumenBBL = value
                Me.OnPropertyChanged("TotalMiningBitumenBBL")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalMiningBitumenBBL As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The synthetic crude oil pair is the last of the five. All ten production values are
        ''' nullable and independent of each other.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalSyntheticCrudeOilM3() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalSyntheticCrudeOilM3
            End Get
            Set
                Me._TotalSyntheticCrudeOilM3 = value
                Me.OnPropertyChanged("TotalSyntheticCrudeOilM3")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalSyntheticCrudeOilM3 As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Final property of the region. Its notification name must stay identical to the property
        ''' name, as with the others.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalSyntheticCrudeOilBBL() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalSyntheticCrudeOilBBL
            End Get
            Set
                Me._TotalSyntheticCrudeOilBBL = value
                Me.OnPropertyChanged("TotalSyntheticCrudeOilBBL")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalSyntheticCrudeOilBBL As Global.System.Nullable(Of Decimal)
        
        #End Region
        
        #Region "Factory Method"
        
        ''' <summary>
        ''' Create a new YearlyTotalProduction object.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateYearlyTotalProduction(ByVal year_Int_Sort As Integer) As YearlyTotalProduction
            ' Only the key is set. Year stays Nothing and every production figure stays Nothing;
            ' for example, CreateYearlyTotalProduction(2015) gives Year_Int_Sort 2015 and nothing
            ' else.
            Dim totalProduction As New YearlyTotalProduction()
            totalProduction.Year_Int_Sort = year_Int_Sort
            Return totalProduction
        End Function
        
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        ''' <summary>
        ''' The interface event for this class. Its hidden PropertyChangedEvent field is what
        ''' OnPropertyChanged checks.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Skips building event arguments when nobody is listening. When a handler is attached,
            ' each setter call produces exactly one event carrying that property's name.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
        #End Region
        
    End Class

End Namespace
