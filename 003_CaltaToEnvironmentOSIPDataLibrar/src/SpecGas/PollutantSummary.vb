' Holds the emissions of one pollutant at one facility for one reporting year and report type, as
' a client-side entity for an OData feed read through the System.Data.Services client library. The
' key extends the annual summary's facility, report type and year with PollutantKey, so one
' facility-year can hold one such entry for each pollutant. As in the annual summary, each setter
' writes its field and then notifies PropertyChanged subscribers through OnPropertyChanged.
' CreatePollutantSummary sets every non-Nullable scalar member up front.
Namespace SpecGas

    ''' <summary>
    ''' PollutantName becomes the Atom entry title, TotalEquivalentEmissions the summary and
    ''' FacilityName the author, and True keeps each value in the property content too. The four key
    ''' members are FacilityKey, ReportType, PollutantKey and ReportingYear. So an entry for
    ''' facility 12, report type "A" and pollutant 3 is distinct from the same facility, type and
    ''' year with pollutant 4.
    ''' </summary>
    <System.Data.Services.Common.EntitySetAttribute("PollutantSummaries"), _
     System.Data.Services.Common.EntityPropertyMappingAttribute("PollutantName", System.Data.Services.Common.SyndicationItemProperty.Title, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     System.Data.Services.Common.EntityPropertyMappingAttribute("TotalEquivalentEmissions", System.Data.Services.Common.SyndicationItemProperty.Summary, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     System.Data.Services.Common.EntityPropertyMappingAttribute("FacilityName", System.Data.Services.Common.SyndicationItemProperty.AuthorName, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     System.Data.Services.Common.DataServiceKeyAttribute(New String() {"FacilityKey", "ReportType", "PollutantKey", "ReportingYear"})> _
    Public Class PollutantSummary
        Implements System.ComponentModel.INotifyPropertyChanged

#Region "Properties"

        ''' <summary>
        ''' Nullable fields start as Nothing, while Integer keys start at 0 and dates at
        ''' Date.MinValue when an instance is built without the factory. Writing these fields
        ''' directly bypasses change notification.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _FacilityKey As Integer
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Regulation As String
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReportType As String
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReportingYear As Integer
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ComplianceYear As System.Nullable(Of Integer)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReportPeriodStartDate As Date
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReportPeriodEndDate As Date
        ''' <summary>
        ''' PollutantKey and PollutantName sit alongside the Pollutant reference, and this class
        ''' does not keep the three consistent.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PollutantKey As Integer
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PollutantName As String
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IndustryClassificationKey As Integer
        ''' <summary>
        ''' Both totals are Nullable(Of Double). This class stores the raw amount and the equivalent
        ''' amount as given and derives neither one from the other.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _TotalEmissions As System.Nullable(Of Double)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _TotalEquivalentEmissions As System.Nullable(Of Double)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _FacilityName As String
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IndustryClassification As IndustryClassification
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Facility As Facility
        ''' <summary>
        ''' This navigation reference stays Nothing until it is assigned and is independent of
        ''' PollutantKey.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Pollutant As Pollutant

        ''' <summary>
        ''' An instance created here starts with every key member at its default, so all four key
        ''' properties need values before the entry can be told apart from others.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Sets the ten non-Nullable scalar members in one call, including both pollutant members,
        ''' while both emission totals and the three navigation references stay Nothing. The setters
        ''' raise no visible events here because nothing can have subscribed to the new object yet.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreatePollutantSummary _
        (ByVal facilityKey As Integer, _
         ByVal regulation As String, _
         ByVal reportType As String, _
         ByVal reportingYear As Integer, _
         ByVal reportPeriodStartDate As Date, _
         ByVal reportPeriodEndDate As Date, _
         ByVal pollutantKey As Integer, _
         ByVal pollutantName As String, _
         ByVal industryClassificationKey As Integer, _
         ByVal facilityName As String) _
            As PollutantSummary

            Dim summary As New PollutantSummary()
            summary.FacilityKey = facilityKey
            summary.Regulation = regulation
            summary.ReportType = reportType
            summary.ReportingYear = reportingYear
            summary.ReportPeriodStartDate = reportPeriodStartDate
            summary.ReportPeriodEndDate = reportPeriodEndDate
            summary.PollutantKey = pollutantKey
            summary.PollutantName = pollutantName
            summary.IndustryClassificationKey = industryClassificationKey
            summary.FacilityName = facilityName
            Return summary
        End Function

        ''' <summary>
        ''' This is a key member. Every setter in this class notifies even when it assigns the value
        ''' already held, so listeners must tolerate repeated notifications.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property FacilityKey() As Integer
            Get
                Return Me._FacilityKey
            End Get
            Set(ByVal value As Integer)
                Me._FacilityKey = value
                Me.OnPropertyChanged("FacilityKey")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Regulation() As String
            Get
                Return Me._Regulation
            End Get
            Set(ByVal value As String)
                Me._Regulation = value
                Me.OnPropertyChanged("Regulation")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ReportType() As String
            Get
                Return Me._ReportType
            End Get
            Set(ByVal value As String)
                Me._ReportType = value
                Me.OnPropertyChanged("ReportType")
            End Set
        End Property

        ''' <summary>
        ''' This is one of the four key members, but unlike in the annual summary it is not mapped
        ''' to an Atom element.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ReportingYear() As Integer
            Get
                Return Me._ReportingYear
            End Get
            Set(ByVal value As Integer)
                Me._ReportingYear = value
                Me.OnPropertyChanged("ReportingYear")
            End Set
        End Property

        ''' <summary>
        ''' Check HasValue before reading .Value, because .Value throws InvalidOperationException
        ''' when the year is absent.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ComplianceYear() As System.Nullable(Of Integer)
            Get
                Return Me._ComplianceYear
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._ComplianceYear = value
                Me.OnPropertyChanged("ComplianceYear")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ReportPeriodStartDate() As Date
            Get
                Return Me._ReportPeriodStartDate
            End Get
            Set(ByVal value As Date)
                Me._ReportPeriodStartDate = value
                Me.OnPropertyChanged("ReportPeriodStartDate")
            End Set
        End Property

        ''' <summary>
        ''' The setter accepts any date without comparing it with ReportPeriodStartDate.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ReportPeriodEndDate() As Date
            Get
                Return Me._ReportPeriodEndDate
            End Get
            Set(ByVal value As Date)
                Me._ReportPeriodEndDate = value
                Me.OnPropertyChanged("ReportPeriodEndDate")
            End Set
        End Property

        ''' <summary>
        ''' This key member is specific to this entity, and setting it updates neither the Pollutant
        ''' reference nor PollutantName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PollutantKey() As Integer
            Get
                Return Me._PollutantKey
            End Get
            Set(ByVal value As Integer)
                Me._PollutantKey = value
                Me.OnPropertyChanged("PollutantKey")
            End Set
        End Property

        ''' <summary>
        ''' This value supplies the Atom entry title and is stored as given, with no check against
        ''' the Pollutant reference.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PollutantName() As String
            Get
                Return Me._PollutantName
            End Get
            Set(ByVal value As String)
                Me._PollutantName = value
                Me.OnPropertyChanged("PollutantName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IndustryClassificationKey() As Integer
            Get
                Return Me._IndustryClassificationKey
            End Get
            Set(ByVal value As Integer)
                Me._IndustryClassificationKey = value
                Me.OnPropertyChanged("IndustryClassificationKey")
            End Set
        End Property

        ''' <summary>
        ''' This total is not mapped to any Atom element, unlike TotalEquivalentEmissions. Adding
        ''' the two follows the lifted Nullable rules, so 5.0 plus a Nothing total gives Nothing,
        ''' not 5.0.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property TotalEmissions() As System.Nullable(Of Double)
            Get
                Return Me._TotalEmissions
            End Get
            Set(ByVal value As System.Nullable(Of Double))
                Me._TotalEmissions = value
                Me.OnPropertyChanged("TotalEmissions")
            End Set
        End Property

        ''' <summary>
        ''' This value supplies the Atom entry summary text, and Nothing here means no equivalent
        ''' total was reported.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property TotalEquivalentEmissions() As System.Nullable(Of Double)
            Get
                Return Me._TotalEquivalentEmissions
            End Get
            Set(ByVal value As System.Nullable(Of Double))
                Me._TotalEquivalentEmissions = value
                Me.OnPropertyChanged("TotalEquivalentEmissions")
            End Set
        End Property

        ''' <summary>
        ''' This value is also the Atom author name, and it is held as a copy separate from the
        ''' Facility reference.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property FacilityName() As String
            Get
                Return Me._FacilityName
            End Get
            Set(ByVal value As String)
                Me._FacilityName = value
                Me.OnPropertyChanged("FacilityName")
            End Set
        End Property

        ''' <summary>
        ''' Assigning this reference leaves IndustryClassificationKey unchanged.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IndustryClassification() As IndustryClassification
            Get
                Return Me._IndustryClassification
            End Get
            Set(ByVal value As IndustryClassification)
                Me._IndustryClassification = value
                Me.OnPropertyChanged("IndustryClassification")
            End Set
        End Property

        ''' <summary>
        ''' Assigning this reference changes neither FacilityKey nor FacilityName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Facility() As Facility
            Get
                Return Me._Facility
            End Get
            Set(ByVal value As Facility)
                Me._Facility = value
                Me.OnPropertyChanged("Facility")
            End Set
        End Property

        ''' <summary>
        ''' Assigning this reference changes neither PollutantKey nor PollutantName.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Pollutant() As Pollutant
            Get
                Return Me._Pollutant
            End Get
            Set(ByVal value As Pollutant)
                Me._Pollutant = value
                Me.OnPropertyChanged("Pollutant")
            End Set
        End Property

#End Region

#Region "Events"

        ''' <summary>
        ''' The handlers are held in the hidden PropertyChangedEvent field that VB creates for this
        ''' event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Each setter calls this after storing its value and passes the property name as a literal
        ''' string, so renaming a property requires changing that string. Derived classes can
        ''' override it to react to particular names.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' The check skips building event arguments when no handler is attached.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub

#End Region

    End Class

End Namespace
