Namespace LandReclamation
    
    '''<summary>
    '''There are no comments for ReclamationSummary in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("ReclamationSummaries"),  _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("ReportYear", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("ProjectName", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute(New String() {"ProjectKey", "ReportYear"})>  _
    Public Class ReclamationSummary
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        '''<summary>
        '''There are no comments for Property ReportYear in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReportYear() As Integer
            Get
                Return Me._ReportYear
            End Get
            Set
                Me._ReportYear = value
                Me.OnPropertyChanged("ReportYear")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReportYear As Integer
        
        '''<summary>
        '''There are no comments for Property ProjectKey in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectKey() As Integer
            Get
                Return Me._ProjectKey
            End Get
            Set
                Me._ProjectKey = value
                Me.OnPropertyChanged("ProjectKey")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectKey As Integer
        
        '''<summary>
        '''There are no comments for Property ProjectName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectName() As String
            Get
                Return Me._ProjectName
            End Get
            Set
                Me._ProjectName = value
                Me.OnPropertyChanged("ProjectName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectName As String
        
        '''<summary>
        '''There are no comments for Property CompanyName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CompanyName() As String
            Get
                Return Me._CompanyName
            End Get
            Set
                Me._CompanyName = value
                Me.OnPropertyChanged("CompanyName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CompanyName As String
        
        '''<summary>
        '''There are no comments for Property ProjectShortName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectShortName() As String
            Get
                Return Me._ProjectShortName
            End Get
            Set
                Me._ProjectShortName = value
                Me.OnPropertyChanged("ProjectShortName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectShortName As String
        
        '''<summary>
        '''There are no comments for Property ProjectHistoricalName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectHistoricalName() As String
            Get
                Return Me._ProjectHistoricalName
            End Get
            Set
                Me._ProjectHistoricalName = value
                Me.OnPropertyChanged("ProjectHistoricalName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectHistoricalName As String
        
        '''<summary>
        '''There are no comments for Property FacilityName in the schema.
        '''</summary>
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
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FacilityName As String
        
        '''<summary>
        '''There are no comments for Property DataStartYear in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DataStartYear() As Integer
            Get
                Return Me._DataStartYear
            End Get
            Set
                Me._DataStartYear = value
                Me.OnPropertyChanged("DataStartYear")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DataStartYear As Integer
        
        '''<summary>
        '''There are no comments for Property AgeOfReclamation in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AgeOfReclamation() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._AgeOfReclamation
            End Get
            Set
                Me._AgeOfReclamation = value
                Me.OnPropertyChanged("AgeOfReclamation")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AgeOfReclamation As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property HectaresConsideredPermantlyReclaimed in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property HectaresConsideredPermantlyReclaimed() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._HectaresConsideredPermantlyReclaimed
            End Get
            Set
                Me._HectaresConsideredPermantlyReclaimed = value
                Me.OnPropertyChanged("HectaresConsideredPermantlyReclaimed")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _HectaresConsideredPermantlyReclaimed As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property EPEAFootprint in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EPEAFootprint() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._EPEAFootprint
            End Get
            Set
                Me._EPEAFootprint = value
                Me.OnPropertyChanged("EPEAFootprint")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EPEAFootprint As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property MineFootprint in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MineFootprint() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._MineFootprint
            End Get
            Set
                Me._MineFootprint = value
                Me.OnPropertyChanged("MineFootprint")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MineFootprint As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property PlantFootprint in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PlantFootprint() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._PlantFootprint
            End Get
            Set
                Me._PlantFootprint = value
                Me.OnPropertyChanged("PlantFootprint")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PlantFootprint As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property TotalFootprint in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalFootprint() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalFootprint
            End Get
            Set
                Me._TotalFootprint = value
                Me.OnPropertyChanged("TotalFootprint")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalFootprint As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Cleared in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Cleared() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Cleared
            End Get
            Set
                Me._Cleared = value
                Me.OnPropertyChanged("Cleared")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Cleared As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property DisturbedMinePlant in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DisturbedMinePlant() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._DisturbedMinePlant
            End Get
            Set
                Me._DisturbedMinePlant = value
                Me.OnPropertyChanged("DisturbedMinePlant")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DisturbedMinePlant As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property ReadyForReclamation in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReadyForReclamation() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._ReadyForReclamation
            End Get
            Set
                Me._ReadyForReclamation = value
                Me.OnPropertyChanged("ReadyForReclamation")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReadyForReclamation As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property SoilsPlaced in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property SoilsPlaced() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._SoilsPlaced
            End Get
            Set
                Me._SoilsPlaced = value
                Me.OnPropertyChanged("SoilsPlaced")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _SoilsPlaced As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property PermanentRecTerrestrial in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PermanentRecTerrestrial() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._PermanentRecTerrestrial
            End Get
            Set
                Me._PermanentRecTerrestrial = value
                Me.OnPropertyChanged("PermanentRecTerrestrial")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PermanentRecTerrestrial As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property PermanentRecWetlandsAquatics in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PermanentRecWetlandsAquatics() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._PermanentRecWetlandsAquatics
            End Get
            Set
                Me._PermanentRecWetlandsAquatics = value
                Me.OnPropertyChanged("PermanentRecWetlandsAquatics")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PermanentRecWetlandsAquatics As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property TemporaryRecTerrestrial in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TemporaryRecTerrestrial() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TemporaryRecTerrestrial
            End Get
            Set
                Me._TemporaryRecTerrestrial = value
                Me.OnPropertyChanged("TemporaryRecTerrestrial")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TemporaryRecTerrestrial As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Certified in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Certified() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Certified
            End Get
            Set
                Me._Certified = value
                Me.OnPropertyChanged("Certified")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Certified As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Project in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Project() As Project
            Get
                Return Me._Project
            End Get
            Set
                Me._Project = value
                Me.OnPropertyChanged("Project")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Project As Project
        
        '''<summary>
        '''Create a new ReclamationSummary object.
        '''</summary>
        '''<param name="reportYear">Initial value of ReportYear.</param>
        '''<param name="projectKey">Initial value of ProjectKey.</param>
        '''<param name="projectName">Initial value of ProjectName.</param>
        '''<param name="companyName">Initial value of CompanyName.</param>
        '''<param name="projectShortName">Initial value of ProjectShortName.</param>
        '''<param name="projectHistoricalName">Initial value of ProjectHistoricalName.</param>
        '''<param name="facilityName">Initial value of FacilityName.</param>
        '''<param name="dataStartYear">Initial value of DataStartYear.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateReclamationSummary(ByVal reportYear As Integer, ByVal projectKey As Integer, ByVal projectName As String, ByVal companyName As String, ByVal projectShortName As String, ByVal projectHistoricalName As String, ByVal facilityName As String, ByVal dataStartYear As Integer) As ReclamationSummary
            Dim newSummary As ReclamationSummary = New ReclamationSummary
            newSummary.ReportYear = reportYear
            newSummary.ProjectKey = projectKey
            newSummary.ProjectName = projectName
            newSummary.CompanyName = companyName
            newSummary.ProjectShortName = projectShortName
            newSummary.ProjectHistoricalName = projectHistoricalName
            newSummary.FacilityName = facilityName
            newSummary.DataStartYear = dataStartYear
            Return newSummary
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    End Class
    
    '''<summary>
    '''There are no comments for HistoricalReclamationSummary in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("HistoricalReclamationSummaries"),  _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("ReportYear", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("ProjectName", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute(New String() {"ProjectKey", "ReportYear"})>  _
    Public Class HistoricalReclamationSummary
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        '''<summary>
        '''There are no comments for Property ReportYear in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReportYear() As Integer
            Get
                Return Me._ReportYear
            End Get
            Set
                Me._ReportYear = value
                Me.OnPropertyChanged("ReportYear")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReportYear As Integer
        
        '''<summary>
        '''There are no comments for Property ProjectKey in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectKey() As Integer
            Get
                Return Me._ProjectKey
            End Get
            Set
                Me._ProjectKey = value
                Me.OnPropertyChanged("ProjectKey")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectKey As Integer
        
        '''<summary>
        '''There are no comments for Property ProjectName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectName() As String
            Get
                Return Me._ProjectName
            End Get
            Set
                Me._ProjectName = value
                Me.OnPropertyChanged("ProjectName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectName As String
        
        '''<summary>
        '''There are no comments for Property CompanyName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CompanyName() As String
            Get
                Return Me._CompanyName
            End Get
            Set
                Me._CompanyName = value
                Me.OnPropertyChanged("CompanyName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CompanyName As String
        
        '''<summary>
        '''There are no comments for Property ProjectShortName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectShortName() As String
            Get
                Return Me._ProjectShortName
            End Get
            Set
                Me._ProjectShortName = value
                Me.OnPropertyChanged("ProjectShortName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectShortName As String
        
        '''<summary>
        '''There are no comments for Property ProjectHistoricalName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectHistoricalName() As String
            Get
                Return Me._ProjectHistoricalName
            End Get
            Set
                Me._ProjectHistoricalName = value
                Me.OnPropertyChanged("ProjectHistoricalName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectHistoricalName As String
        
        '''<summary>
        '''There are no comments for Property FacilityName in the schema.
        '''</summary>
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
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FacilityName As String
        
        '''<summary>
        '''There are no comments for Property DataStartYear in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DataStartYear() As Integer
            Get
                Return Me._DataStartYear
            End Get
            Set
                Me._DataStartYear = value
                Me.OnPropertyChanged("DataStartYear")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DataStartYear As Integer
        
        '''<summary>
        '''There are no comments for Property Disturbed in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Disturbed() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Disturbed
            End Get
            Set
                Me._Disturbed = value
                Me.OnPropertyChanged("Disturbed")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Disturbed As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Reclaimed in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Reclaimed() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Reclaimed
            End Get
            Set
                Me._Reclaimed = value
                Me.OnPropertyChanged("Reclaimed")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Reclaimed As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Certified in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Certified() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Certified
            End Get
            Set
                Me._Certified = value
                Me.OnPropertyChanged("Certified")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Certified As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Active in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Active() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Active
            End Get
            Set
                Me._Active = value
                Me.OnPropertyChanged("Active")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Active As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property PercentReclaimed in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property PercentReclaimed() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._PercentReclaimed
            End Get
            Set
                Me._PercentReclaimed = value
                Me.OnPropertyChanged("PercentReclaimed")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _PercentReclaimed As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property AnnualReclaimed in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AnnualReclaimed() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._AnnualReclaimed
            End Get
            Set
                Me._AnnualReclaimed = value
                Me.OnPropertyChanged("AnnualReclaimed")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AnnualReclaimed As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property AnnualDisturbed in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property AnnualDisturbed() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._AnnualDisturbed
            End Get
            Set
                Me._AnnualDisturbed = value
                Me.OnPropertyChanged("AnnualDisturbed")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _AnnualDisturbed As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property NetDisturbed in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property NetDisturbed() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._NetDisturbed
            End Get
            Set
                Me._NetDisturbed = value
                Me.OnPropertyChanged("NetDisturbed")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _NetDisturbed As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Project in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Project() As Project
            Get
                Return Me._Project
            End Get
            Set
                Me._Project = value
                Me.OnPropertyChanged("Project")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Project As Project
        
        '''<summary>
        '''Create a new HistoricalReclamationSummary object.
        '''</summary>
        '''<param name="reportYear">Initial value of ReportYear.</param>
        '''<param name="projectKey">Initial value of ProjectKey.</param>
        '''<param name="projectName">Initial value of ProjectName.</param>
        '''<param name="companyName">Initial value of CompanyName.</param>
        '''<param name="projectShortName">Initial value of ProjectShortName.</param>
        '''<param name="projectHistoricalName">Initial value of ProjectHistoricalName.</param>
        '''<param name="facilityName">Initial value of FacilityName.</param>
        '''<param name="dataStartYear">Initial value of DataStartYear.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateHistoricalReclamationSummary(ByVal reportYear As Integer, ByVal projectKey As Integer, ByVal projectName As String, ByVal companyName As String, ByVal projectShortName As String, ByVal projectHistoricalName As String, ByVal facilityName As String, ByVal dataStartYear As Integer) As HistoricalReclamationSummary
            Dim newSummary As HistoricalReclamationSummary = New HistoricalReclamationSummary
            newSummary.ReportYear = reportYear
            newSummary.ProjectKey = projectKey
            newSummary.ProjectName = projectName
            newSummary.CompanyName = companyName
            newSummary.ProjectShortName = projectShortName
            newSummary.ProjectHistoricalName = projectHistoricalName
            newSummary.FacilityName = facilityName
            newSummary.DataStartYear = dataStartYear
            Return newSummary
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    End Class
    
    '''<summary>
    '''There are no comments for CumulativeSecurityFundContribution in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("CumulativeSecurityFundContributions"),  _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Year", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Value", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute(New String() {"Year", "ProjectGroupKey"})>  _
    Public Class CumulativeSecurityFundContribution
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        '''<summary>
        '''There are no comments for Property Year in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property Value in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set
                Me._Value = value
                Me.OnPropertyChanged("Value")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Value As Decimal
        
        '''<summary>
        '''There are no comments for Property ProjectGroupKey in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectGroupKey() As Integer
            Get
                Return Me._ProjectGroupKey
            End Get
            Set
                Me._ProjectGroupKey = value
                Me.OnPropertyChanged("ProjectGroupKey")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroupKey As Integer
        
        '''<summary>
        '''There are no comments for ProjectGroup in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectGroup() As ProjectGroup
            Get
                Return Me._ProjectGroup
            End Get
            Set
                Me._ProjectGroup = value
                Me.OnPropertyChanged("ProjectGroup")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroup As ProjectGroup
        
        '''<summary>
        '''Create a new CumulativeSecurityFundContribution object.
        '''</summary>
        '''<param name="year">Initial value of Year.</param>
        '''<param name="value">Initial value of Value.</param>
        '''<param name="projectGroupKey">Initial value of ProjectGroupKey.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateCumulativeSecurityFundContribution(ByVal year As Integer, ByVal value As Decimal, ByVal projectGroupKey As Integer) As CumulativeSecurityFundContribution
            Dim newContribution As CumulativeSecurityFundContribution = New CumulativeSecurityFundContribution
            newContribution.Year = year
            newContribution.Value = value
            newContribution.ProjectGroupKey = projectGroupKey
            Return newContribution
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    End Class
End Namespace
