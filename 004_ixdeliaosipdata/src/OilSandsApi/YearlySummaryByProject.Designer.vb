Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Services
Imports System.Data.Services.Common
Imports System.CodeDom.Compiler

Namespace OilSandsApi

    <EntitySet("YearlySummariesByProject"), DataServiceKeyAttribute("YearlySummaryId")>
    Public Class YearlySummaryByProject
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

#Region "Simple Properties"

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _YearlySummaryId As Integer

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Year As Integer

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _ProjectId As Integer

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _ProjectIdentifier As Integer

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _BrackishWaterUse As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _FreshWaterUse As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _WaterDiversion As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _WaterReturn As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Production As Decimal

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _FreshWaterUseIntensity As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _BrackishWaterUseIntensity As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _TotalWaterUseIntensity As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _TotalGHGEmissions As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _GHGFromElectricity As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _GHGFromProduction As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _CogenEfficiencyCredit As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _EPCsGenerated As Nullable(Of Integer)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _EPCsRetired As Nullable(Of Integer)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _FundCreditsPurchased As Nullable(Of Integer)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _OffsetsSubmitted As Nullable(Of Integer)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _CreditsRequired As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _TotalCompliance As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _EmissionsNetCompliance As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Emissionsintensity As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _TotalBitumen As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _TotalSyntheticCrudeOil As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _TotalMarketableInSituBitumen As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _TotalMarketableOilSandsProduction As Nullable(Of Decimal)

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Shared Function CreateYearlySummaryByProject(ByVal yearlySummaryId As Integer, ByVal year As Integer, ByVal projectId As Integer, ByVal projectIdentifier As Integer, ByVal production As Decimal) As YearlySummaryByProject

            'Initialize a new YearlySummaryByProject object.
            Dim summary As New YearlySummaryByProject
            summary.YearlySummaryId = yearlySummaryId
            summary.Year = year
            summary.ProjectId = projectId
            summary.ProjectIdentifier = projectIdentifier
            summary.Production = production
            Return summary
        End Function

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property YearlySummaryId() As Integer
            Get
                Return Me._YearlySummaryId
            End Get
            Set(value As Integer)
                Me._YearlySummaryId = value
                Me.OnPropertyChanged("YearlySummaryId")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Year() As Integer
            Get
                Return Me._Year
            End Get
            Set(value As Integer)
                Me._Year = value
                Me.OnPropertyChanged("Year")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property ProjectId() As Integer
            Get
                Return Me._ProjectId
            End Get
            Set(value As Integer)
                Me._ProjectId = value
                Me.OnPropertyChanged("ProjectId")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property ProjectIdentifier() As Integer
            Get
                Return Me._ProjectIdentifier
            End Get
            Set(value As Integer)
                Me._ProjectIdentifier = value
                Me.OnPropertyChanged("ProjectIdentifier")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property BrackishWaterUse() As Nullable(Of Decimal)
            Get
                Return Me._BrackishWaterUse
            End Get
            Set(value As Nullable(Of Decimal))
                Me._BrackishWaterUse = value
                Me.OnPropertyChanged("BrackishWaterUse")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property FreshWaterUse() As Nullable(Of Decimal)
            Get
                Return Me._FreshWaterUse
            End Get
            Set(value As Nullable(Of Decimal))
                Me._FreshWaterUse = value
                Me.OnPropertyChanged("FreshWaterUse")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property WaterDiversion() As Nullable(Of Decimal)
            Get
                Return Me._WaterDiversion
            End Get
            Set(value As Nullable(Of Decimal))
                Me._WaterDiversion = value
                Me.OnPropertyChanged("WaterDiversion")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property WaterReturn() As Nullable(Of Decimal)
            Get
                Return Me._WaterReturn
            End Get
            Set(value As Nullable(Of Decimal))
                Me._WaterReturn = value
                Me.OnPropertyChanged("WaterReturn")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Production() As Decimal
            Get
                Return Me._Production
            End Get
            Set(value As Decimal)
                Me._Production = value
                Me.OnPropertyChanged("Production")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property FreshWaterUseIntensity() As Nullable(Of Decimal)
            Get
                Return Me._FreshWaterUseIntensity
            End Get
            Set(value As Nullable(Of Decimal))
                Me._FreshWaterUseIntensity = value
                Me.OnPropertyChanged("FreshWaterUseIntensity")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property BrackishWaterUseIntensity() As Nullable(Of Decimal)
            Get
                Return Me._BrackishWaterUseIntensity
            End Get
            Set(value As Nullable(Of Decimal))
                Me._BrackishWaterUseIntensity = value
                Me.OnPropertyChanged("BrackishWaterUseIntensity")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property TotalWaterUseIntensity() As Nullable(Of Decimal)
            Get
                Return Me._TotalWaterUseIntensity
            End Get
            Set(value As Nullable(Of Decimal))
                Me._TotalWaterUseIntensity = value
                Me.OnPropertyChanged("TotalWaterUseIntensity")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property TotalGHGEmissions() As Nullable(Of Decimal)
            Get
                Return Me._TotalGHGEmissions
            End Get
            Set(value As Nullable(Of Decimal))
                Me._TotalGHGEmissions = value
                Me.OnPropertyChanged("TotalGHGEmissions")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property GHGFromElectricity() As Nullable(Of Decimal)
            Get
                Return Me._GHGFromElectricity
            End Get
            Set(value As Nullable(Of Decimal))
                Me._GHGFromElectricity = value
                Me.OnPropertyChanged("GHGFromElectricity")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property GHGFromProduction() As Nullable(Of Decimal)
            Get
                Return Me._GHGFromProduction
            End Get
            Set(value As Nullable(Of Decimal))
                Me._GHGFromProduction = value
                Me.OnPropertyChanged("GHGFromProduction")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property CogenEfficiencyCredit() As Nullable(Of Decimal)
            Get
                Return Me._CogenEfficiencyCredit
            End Get
            Set(value As Nullable(Of Decimal))
                Me._CogenEfficiencyCredit = value
                Me.OnPropertyChanged("CogenEfficiencyCredit")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property EPCsGenerated() As Nullable(Of Integer)
            Get
                Return Me._EPCsGenerated
            End Get
            Set(value As Nullable(Of Integer))
                Me._EPCsGenerated = value
                Me.OnPropertyChanged("EPCsGenerated")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property EPCsRetired() As Nullable(Of Integer)
            Get
                Return Me._EPCsRetired
            End Get
            Set(value As Nullable(Of Integer))
                Me._EPCsRetired = value
                Me.OnPropertyChanged("EPCsRetired")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property FundCreditsPurchased() As Nullable(Of Integer)
            Get
                Return Me._FundCreditsPurchased
            End Get
            Set(value As Nullable(Of Integer))
                Me._FundCreditsPurchased = value
                Me.OnPropertyChanged("FundCreditsPurchased")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property OffsetsSubmitted() As Nullable(Of Integer)
            Get
                Return Me._OffsetsSubmitted
            End Get
            Set(value As Nullable(Of Integer))
                Me._OffsetsSubmitted = value
                Me.OnPropertyChanged("OffsetsSubmitted")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property CreditsRequired() As Nullable(Of Decimal)
            Get
                Return Me._CreditsRequired
            End Get
            Set(value As Nullable(Of Decimal))
                Me._CreditsRequired = value
                Me.OnPropertyChanged("CreditsRequired")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property TotalCompliance() As Nullable(Of Decimal)
            Get
                Return Me._TotalCompliance
            End Get
            Set(value As Nullable(Of Decimal))
                Me._TotalCompliance = value
                Me.OnPropertyChanged("TotalCompliance")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property EmissionsNetCompliance() As Nullable(Of Decimal)
            Get
                Return Me._EmissionsNetCompliance
            End Get
            Set(value As Nullable(Of Decimal))
                Me._EmissionsNetCompliance = value
                Me.OnPropertyChanged("EmissionsNetCompliance")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Emissionsintensity() As Nullable(Of Decimal)
            Get
                Return Me._Emissionsintensity
            End Get
            Set(value As Nullable(Of Decimal))
                Me._Emissionsintensity = value
                Me.OnPropertyChanged("Emissionsintensity")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property TotalBitumen() As Nullable(Of Decimal)
            Get
                Return Me._TotalBitumen
            End Get
            Set(value As Nullable(Of Decimal))
                Me._TotalBitumen = value
                Me.OnPropertyChanged("TotalBitumen")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property TotalSyntheticCrudeOil() As Nullable(Of Decimal)
            Get
                Return Me._TotalSyntheticCrudeOil
            End Get
            Set(value As Nullable(Of Decimal))
                Me._TotalSyntheticCrudeOil = value
                Me.OnPropertyChanged("TotalSyntheticCrudeOil")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property TotalMarketableInSituBitumen() As Nullable(Of Decimal)
            Get
                Return Me._TotalMarketableInSituBitumen
            End Get
            Set(value As Nullable(Of Decimal))
                Me._TotalMarketableInSituBitumen = value
                Me.OnPropertyChanged("TotalMarketableInSituBitumen")
            End Set
        End Property

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property TotalMarketableOilSandsProduction() As Nullable(Of Decimal)
            Get
                Return Me._TotalMarketableOilSandsProduction
            End Get
            Set(value As Nullable(Of Decimal))
                Me._TotalMarketableOilSandsProduction = value
                Me.OnPropertyChanged("TotalMarketableOilSandsProduction")
            End Set
        End Property

#End Region

#Region "Navigation Properties"

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Property Project() As Project
            Get
                Return Me._Project
            End Get
            Set(value As Project)
                Me._Project = value
                Me.OnPropertyChanged("Project")
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Project As Project

#End Region

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If Not (Me.PropertyChangedEvent Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub

    End Class

End Namespace
