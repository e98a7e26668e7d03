Option Strict On
Option Explicit On


Namespace OilSandsApi
''' <summary>
''' There are no comments for YearlySummaryByIndustryType in the schema.
''' </summary>
<Global.System.Data.Services.Common.EntitySetAttribute("YearlySummariesByIndustryType"),  _
 Global.System.Data.Services.Common.DataServiceKeyAttribute("YearlyIndustryTypeSummaryId")>  _
Public Class YearlySummaryByIndustryType
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Create a new YearlySummaryByIndustryType object.
    ''' </summary>
    ''' <param name="yearlyIndustryTypeSummaryId">Initial value of YearlyIndustryTypeSummaryId.</param>
    ''' <param name="year">Initial value of Year.</param>
    ''' <param name="production">Initial value of Production.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateYearlySummaryByIndustryType(yearlyIndustryTypeSummaryId As Integer, year As Integer, production As Decimal) As YearlySummaryByIndustryType
        Dim yearlySummaryByIndustryType As YearlySummaryByIndustryType = New YearlySummaryByIndustryType()
        yearlySummaryByIndustryType.YearlyIndustryTypeSummaryId = yearlyIndustryTypeSummaryId
        yearlySummaryByIndustryType.Year = year
        yearlySummaryByIndustryType.Production = production
        Return yearlySummaryByIndustryType
    End Function
    
    ''' <summary>
    ''' There are no comments for Property YearlyIndustryTypeSummaryId in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property YearlyIndustryTypeSummaryId() As Integer
        Get
            Return Me._YearlyIndustryTypeSummaryId
        End Get
        Set
            Me._YearlyIndustryTypeSummaryId = value
            Me.OnPropertyChanged("YearlyIndustryTypeSummaryId")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _YearlyIndustryTypeSummaryId As Integer
    
    ''' <summary>
    ''' There are no comments for Property Year in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Year() As Integer
        Get
            Return Me._Year
        End Get
        Set
            Me._Year = value
            Me.OnPropertyChanged("Year")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Year As Integer
    
    ''' <summary>
    ''' There are no comments for Property IndustryType in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property IndustryType() As String
        Get
            Return Me._IndustryType
        End Get
        Set
            Me._IndustryType = value
            Me.OnPropertyChanged("IndustryType")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _IndustryType As String
    
    ''' <summary>
    ''' There are no comments for Property BrackishWaterUse in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property BrackishWaterUse() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._BrackishWaterUse
        End Get
        Set
            Me._BrackishWaterUse = value
            Me.OnPropertyChanged("BrackishWaterUse")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _BrackishWaterUse As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property FreshWaterUse in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property FreshWaterUse() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._FreshWaterUse
        End Get
        Set
            Me._FreshWaterUse = value
            Me.OnPropertyChanged("FreshWaterUse")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _FreshWaterUse As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property WaterDiversion in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property WaterDiversion() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._WaterDiversion
        End Get
        Set
            Me._WaterDiversion = value
            Me.OnPropertyChanged("WaterDiversion")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _WaterDiversion As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property WaterReturn in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property WaterReturn() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._WaterReturn
        End Get
        Set
            Me._WaterReturn = value
            Me.OnPropertyChanged("WaterReturn")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _WaterReturn As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property Production in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Production() As Decimal
        Get
            Return Me._Production
        End Get
        Set
            Me._Production = value
            Me.OnPropertyChanged("Production")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Production As Decimal
    
    ''' <summary>
    ''' There are no comments for Property FreshWaterUseIntensity in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property FreshWaterUseIntensity() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._FreshWaterUseIntensity
        End Get
        Set
            Me._FreshWaterUseIntensity = value
            Me.OnPropertyChanged("FreshWaterUseIntensity")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _FreshWaterUseIntensity As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property BrackishWaterUseIntensity in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property BrackishWaterUseIntensity() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._BrackishWaterUseIntensity
        End Get
        Set
            Me._BrackishWaterUseIntensity = value
            Me.OnPropertyChanged("BrackishWaterUseIntensity")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _BrackishWaterUseIntensity As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property TotalWaterUseIntensity in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalWaterUseIntensity() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._TotalWaterUseIntensity
        End Get
        Set
            Me._TotalWaterUseIntensity = value
            Me.OnPropertyChanged("TotalWaterUseIntensity")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalWaterUseIntensity As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property TotalGHGEmissions in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalGHGEmissions() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._TotalGHGEmissions
        End Get
        Set
            Me._TotalGHGEmissions = value
            Me.OnPropertyChanged("TotalGHGEmissions")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalGHGEmissions As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property GHGFromElectricity in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property GHGFromElectricity() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._GHGFromElectricity
        End Get
        Set
            Me._GHGFromElectricity = value
            Me.OnPropertyChanged("GHGFromElectricity")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _GHGFromElectricity As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property GHGFromProduction in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property GHGFromProduction() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._GHGFromProduction
        End Get
        Set
            Me._GHGFromProduction = value
            Me.OnPropertyChanged("GHGFromProduction")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _GHGFromProduction As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property CogenEfficiencyCredit in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property CogenEfficiencyCredit() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._CogenEfficiencyCredit
        End Get
        Set
            Me._CogenEfficiencyCredit = value
            Me.OnPropertyChanged("CogenEfficiencyCredit")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CogenEfficiencyCredit As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property EPCsGenerated in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property EPCsGenerated() As Global.System.Nullable(Of Integer)
        Get
            Return Me._EPCsGenerated
        End Get
        Set
            Me._EPCsGenerated = value
            Me.OnPropertyChanged("EPCsGenerated")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EPCsGenerated As Global.System.Nullable(Of Integer)
    
    ''' <summary>
    ''' There are no comments for Property EPCsRetired in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property EPCsRetired() As Global.System.Nullable(Of Integer)
        Get
            Return Me._EPCsRetired
        End Get
        Set
            Me._EPCsRetired = value
            Me.OnPropertyChanged("EPCsRetired")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EPCsRetired As Global.System.Nullable(Of Integer)
    
    ''' <summary>
    ''' There are no comments for Property FundCreditsPurchased in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property FundCreditsPurchased() As Global.System.Nullable(Of Integer)
        Get
            Return Me._FundCreditsPurchased
        End Get
        Set
            Me._FundCreditsPurchased = value
            Me.OnPropertyChanged("FundCreditsPurchased")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _FundCreditsPurchased As Global.System.Nullable(Of Integer)
    
    ''' <summary>
    ''' There are no comments for Property OffsetsSubmitted in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property OffsetsSubmitted() As Global.System.Nullable(Of Integer)
        Get
            Return Me._OffsetsSubmitted
        End Get
        Set
            Me._OffsetsSubmitted = value
            Me.OnPropertyChanged("OffsetsSubmitted")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _OffsetsSubmitted As Global.System.Nullable(Of Integer)
    
    ''' <summary>
    ''' There are no comments for Property CreditsRequired in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property CreditsRequired() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._CreditsRequired
        End Get
        Set
            Me._CreditsRequired = value
            Me.OnPropertyChanged("CreditsRequired")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CreditsRequired As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property TotalCompliance in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalCompliance() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._TotalCompliance
        End Get
        Set
            Me._TotalCompliance = value
            Me.OnPropertyChanged("TotalCompliance")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalCompliance As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property EmissionsNetCompliance in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property EmissionsNetCompliance() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._EmissionsNetCompliance
        End Get
        Set
            Me._EmissionsNetCompliance = value
            Me.OnPropertyChanged("EmissionsNetCompliance")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _EmissionsNetCompliance As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property Emissionsintensity in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Emissionsintensity() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._Emissionsintensity
        End Get
        Set
            Me._Emissionsintensity = value
            Me.OnPropertyChanged("Emissionsintensity")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Emissionsintensity As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property TotalBitumen in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalBitumen() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._TotalBitumen
        End Get
        Set
            Me._TotalBitumen = value
            Me.OnPropertyChanged("TotalBitumen")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalBitumen As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property TotalSyntheticCrudeOil in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalSyntheticCrudeOil() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._TotalSyntheticCrudeOil
        End Get
        Set
            Me._TotalSyntheticCrudeOil = value
            Me.OnPropertyChanged("TotalSyntheticCrudeOil")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalSyntheticCrudeOil As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property TotalMarketableInSituBitumen in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalMarketableInSituBitumen() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._TotalMarketableInSituBitumen
        End Get
        Set
            Me._TotalMarketableInSituBitumen = value
            Me.OnPropertyChanged("TotalMarketableInSituBitumen")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalMarketableInSituBitumen As Global.System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' There are no comments for Property TotalMarketableOilSandsProduction in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property TotalMarketableOilSandsProduction() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._TotalMarketableOilSandsProduction
        End Get
        Set
            Me._TotalMarketableOilSandsProduction = value
            Me.OnPropertyChanged("TotalMarketableOilSandsProduction")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _TotalMarketableOilSandsProduction As Global.System.Nullable(Of Decimal)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Overridable Sub OnPropertyChanged([property] As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End If
    End Sub
    
End Class

End Namespace

Namespace WaterQuantity
''' <summary>
''' There are no comments for WaterQuantityEntities in the schema.
''' </summary>
Public Class WaterQuantityEntities
    Inherits Global.System.Data.Services.Client.DataServiceContext
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private Shared ROOTNAMESPACE As String = GetType(WaterQuantityEntities).Namespace.Remove(GetType(WaterQuantityEntities).Namespace.LastIndexOf("WaterQuantity"))
    
    ''' <summary>
    ''' Initialize a new WaterQuantityEntities object.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub New(serviceRoot As Global.System.Uri)
        MyBase.New(serviceRoot)
        Me.ResolveName = AddressOf Me.ResolveNameFromType
        Me.ResolveType = AddressOf Me.ResolveTypeFromName
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Function ResolveTypeFromName(typeName As String) As Global.System.Type
        If typeName.StartsWith("WaterQuantityModel", Global.System.StringComparison.OrdinalIgnoreCase) Then
            Return Me.[GetType]().Assembly.GetType(String.Concat((WaterQuantityEntities.ROOTNAMESPACE + "WaterQuantity"), typeName.Substring(18)), False)
        Else
            Return Nothing
        End If
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Protected Function ResolveNameFromType(clientType As Global.System.Type) As String
        If clientType.Namespace.Equals((WaterQuantityEntities.ROOTNAMESPACE + "WaterQuantity"), Global.System.StringComparison.OrdinalIgnoreCase) Then
            Return ("WaterQuantityModel." + clientType.Name)
        Else
            Return Nothing
        End If
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property Measurements() As Global.System.Data.Services.Client.DataServiceQuery(Of Measurement)
        Get
            If (Me._Measurements Is Nothing) Then
                Me._Measurements = MyBase.CreateQuery(Of Measurement)("Measurements")
            End If
            Return Me._Measurements
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Measurements As Global.System.Data.Services.Client.DataServiceQuery(Of Measurement)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property Parameters() As Global.System.Data.Services.Client.DataServiceQuery(Of Parameter)
        Get
            If (Me._Parameters Is Nothing) Then
                Me._Parameters = MyBase.CreateQuery(Of Parameter)("Parameters")
            End If
            Return Me._Parameters
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Parameters As Global.System.Data.Services.Client.DataServiceQuery(Of Parameter)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property SamplingIntervals() As Global.System.Data.Services.Client.DataServiceQuery(Of SamplingInterval)
        Get
            If (Me._SamplingIntervals Is Nothing) Then
                Me._SamplingIntervals = MyBase.CreateQuery(Of SamplingInterval)("SamplingIntervals")
            End If
            Return Me._SamplingIntervals
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SamplingIntervals As Global.System.Data.Services.Client.DataServiceQuery(Of SamplingInterval)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property Sensors() As Global.System.Data.Services.Client.DataServiceQuery(Of Sensor)
        Get
            If (Me._Sensors Is Nothing) Then
                Me._Sensors = MyBase.CreateQuery(Of Sensor)("Sensors")
            End If
            Return Me._Sensors
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Sensors As Global.System.Data.Services.Client.DataServiceQuery(Of Sensor)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property Stations() As Global.System.Data.Services.Client.DataServiceQuery(Of Station)
        Get
            If (Me._Stations Is Nothing) Then
                Me._Stations = MyBase.CreateQuery(Of Station)("Stations")
            End If
            Return Me._Stations
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Stations As Global.System.Data.Services.Client.DataServiceQuery(Of Station)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public ReadOnly Property NRTDailyAverages() As Global.System.Data.Services.Client.DataServiceQuery(Of NRTDailyAverage)
        Get
            If (Me._NRTDailyAverages Is Nothing) Then
                Me._NRTDailyAverages = MyBase.CreateQuery(Of NRTDailyAverage)("NRTDailyAverages")
            End If
            Return Me._NRTDailyAverages
        End Get
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _NRTDailyAverages As Global.System.Data.Services.Client.DataServiceQuery(Of NRTDailyAverage)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToMeasurements(measurement As Measurement)
        MyBase.AddObject("Measurements", measurement)
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToParameters(parameter As Parameter)
        MyBase.AddObject("Parameters", parameter)
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToSamplingIntervals(samplingInterval As SamplingInterval)
        MyBase.AddObject("SamplingIntervals", samplingInterval)
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToSensors(sensor As Sensor)
        MyBase.AddObject("Sensors", sensor)
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToStations(station As Station)
        MyBase.AddObject("Stations", station)
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Sub AddToNRTDailyAverages(nRTDailyAverage As NRTDailyAverage)
        MyBase.AddObject("NRTDailyAverages", nRTDailyAverage)
    End Sub
    
End Class

''' <summary>
''' There are no comments for Measurement in the schema.
''' </summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")>  _
Public Class Measurement
    
    ''' <summary>
    ''' Create a new Measurement object.
    ''' </summary>
    ''' <param name="key">Initial value of Key.</param>
    ''' <param name="stationKey">Initial value of StationKey.</param>
    ''' <param name="sensorKey">Initial value of SensorKey.</param>
    ''' <param name="parameterKey">Initial value of ParameterKey.</param>
    ''' <param name="samplingIntervalKey">Initial value of SamplingIntervalKey.</param>
    ''' <param name="readingDate">Initial value of ReadingDate.</param>
    ''' <param name="value">Initial value of Value.</param>
    ''' <param name="dataQuality">Initial value of DataQuality.</param>
    ''' <param name="dataType">Initial value of DataType.</param>
    ''' <param name="parameterName">Initial value of ParameterName.</param>
    ''' <param name="sensorName">Initial value of SensorName.</param>
    ''' <param name="stationName">Initial value of StationName.</param>
    ''' <param name="samplingIntervalName">Initial value of SamplingIntervalName.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Shared Function CreateMeasurement(key As Integer, stationKey As Short, sensorKey As Short, parameterKey As Short, samplingIntervalKey As Short, readingDate As Date, value As Decimal, dataQuality As Integer, dataType As Integer, parameterName As String, sensorName As String, stationName As String, samplingIntervalName As String) As Measurement
        Dim measurement As Measurement = New Measurement()
        measurement.Key = key
        measurement.StationKey = stationKey
        measurement.SensorKey = sensorKey
        measurement.ParameterKey = parameterKey
        measurement.SamplingIntervalKey = samplingIntervalKey
        measurement.ReadingDate = readingDate
        measurement.Value = value
        measurement.DataQuality = dataQuality
        measurement.DataType = dataType
        measurement.ParameterName = parameterName
        measurement.SensorName = sensorName
        measurement.StationName = stationName
        measurement.SamplingIntervalName = samplingIntervalName
        Return measurement
    End Function
    
    ''' <summary>
    ''' There are no comments for Property Key in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Key() As Integer
        Get
            Return Me._Key
        End Get
        Set
            Me._Key = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Key As Integer
    
    ''' <summary>
    ''' There are no comments for Property StationKey in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property StationKey() As Short
        Get
            Return Me._StationKey
        End Get
        Set
            Me._StationKey = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _StationKey As Short
    
    ''' <summary>
    ''' There are no comments for Property SensorKey in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SensorKey() As Short
        Get
            Return Me._SensorKey
        End Get
        Set
            Me._SensorKey = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SensorKey As Short
    
    ''' <summary>
    ''' There are no comments for Property ParameterKey in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ParameterKey() As Short
        Get
            Return Me._ParameterKey
        End Get
        Set
            Me._ParameterKey = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ParameterKey As Short
    
    ''' <summary>
    ''' There are no comments for Property SamplingIntervalKey in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SamplingIntervalKey() As Short
        Get
            Return Me._SamplingIntervalKey
        End Get
        Set
            Me._SamplingIntervalKey = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SamplingIntervalKey As Short
    
    ''' <summary>
    ''' There are no comments for Property ReadingDate in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ReadingDate() As Date
        Get
            Return Me._ReadingDate
        End Get
        Set
            Me._ReadingDate = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ReadingDate As Date
    
    ''' <summary>
    ''' There are no comments for Property Value in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Value() As Decimal
        Get
            Return Me._Value
        End Get
        Set
            Me._Value = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Value As Decimal
    
    ''' <summary>
    ''' There are no comments for Property DataQuality in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property DataQuality() As Integer
        Get
            Return Me._DataQuality
        End Get
        Set
            Me._DataQuality = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _DataQuality As Integer
    
    ''' <summary>
    ''' There are no comments for Property DataType in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property DataType() As Integer
        Get
            Return Me._DataType
        End Get
        Set
            Me._DataType = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _DataType As Integer
    
    ''' <summary>
    ''' There are no comments for Property ParameterName in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property ParameterName() As String
        Get
            Return Me._ParameterName
        End Get
        Set
            Me._ParameterName = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _ParameterName As String
    
    ''' <summary>
    ''' There are no comments for Property Units in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Units() As String
        Get
            Return Me._Units
        End Get
        Set
            Me._Units = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Units As String
    
    ''' <summary>
    ''' There are no comments for Property SensorName in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SensorName() As String
        Get
            Return Me._SensorName
        End Get
        Set
            Me._SensorName = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SensorName As String
    
    ''' <summary>
    ''' There are no comments for Property StationName in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property StationName() As String
        Get
            Return Me._StationName
        End Get
        Set
            Me._StationName = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _StationName As String
    
    ''' <summary>
    ''' There are no comments for Property SamplingIntervalName in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SamplingIntervalName() As String
        Get
            Return Me._SamplingIntervalName
        End Get
        Set
            Me._SamplingIntervalName = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SamplingIntervalName As String
    
    ''' <summary>
    ''' There are no comments for Station in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Station() As Station
        Get
            Return Me._Station
        End Get
        Set
            Me._Station = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Station As Station
    
    ''' <summary>
    ''' There are no comments for Sensor in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Sensor() As Sensor
        Get
            Return Me._Sensor
        End Get
        Set
            Me._Sensor = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Sensor As Sensor
    
    ''' <summary>
    ''' There are no comments for SamplingInterval in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property SamplingInterval() As SamplingInterval
        Get
            Return Me._SamplingInterval
        End Get
        Set
            Me._SamplingInterval = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _SamplingInterval As SamplingInterval
    
    ''' <summary>
    ''' There are no comments for Parameter in the schema.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Parameter() As Parameter
        Get
            Return Me._Parameter
        End Get
        Set
            Me._Parameter = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Parameter As Parameter
    
End Class

End Namespace
