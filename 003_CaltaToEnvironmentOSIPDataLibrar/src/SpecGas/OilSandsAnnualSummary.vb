' Holds one oil sands facility's annual emissions summary as a client-side entity for an OData
' feed read through the System.Data.Services client library. Class-level attributes name the
' entity set, declare a three-part key and copy three properties into Atom entry elements, while
' the private fields hold the reported values. Each property setter stores its value and then
' calls OnPropertyChanged, which raises INotifyPropertyChanged.PropertyChanged only when a handler
' is attached, so bound views and change trackers see every write. CreateOilSandsAnnualSummary
' fills every scalar member that is not declared Nullable before the object reaches callers.
Namespace SpecGas

    ''' <summary>
    ''' EntitySet names the collection that holds these entries. Each EntityPropertyMapping copies a
    ''' property into an Atom element: ReportingYear becomes the entry summary, TotalDirectEmissions
    ''' the title and FacilityName the author name. The final True keeps each value in the entry's
    ''' property content as well, so readers of the plain properties still get it. DataServiceKey
    ''' makes FacilityKey, ReportType and ReportingYear together the identity of one entry, so two
    ''' summaries with the same facility and report type but different reporting years are separate
    ''' entities. Renaming any of these properties means updating the strings here too.
    ''' </summary>
    <System.Data.Services.Common.EntitySetAttribute("OilSandsAnnualSummaries"), _
     System.Data.Services.Common.EntityPropertyMappingAttribute("ReportingYear", System.Data.Services.Common.SyndicationItemProperty.Summary, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     System.Data.Services.Common.EntityPropertyMappingAttribute("TotalDirectEmissions", System.Data.Services.Common.SyndicationItemProperty.Title, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     System.Data.Services.Common.EntityPropertyMappingAttribute("FacilityName", System.Data.Services.Common.SyndicationItemProperty.AuthorName, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     System.Data.Services.Common.DataServiceKeyAttribute(New String() {"FacilityKey", "ReportType", "ReportingYear"})> _
    Public Class OilSandsAnnualSummary
        Implements System.ComponentModel.INotifyPropertyChanged

#Region "Properties"

        ''' <summary>
        ''' These are backing fields for the properties below, and only the setters should write
        ''' them, because a direct assignment skips the PropertyChanged notification. Integer fields
        ''' start at 0 and Date fields start at Date.MinValue until they are set, while Nullable
        ''' fields start as Nothing, meaning no value was reported.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _FacilityKey As Integer
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Regulation As String
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReportType As String
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReportingYear As Integer
        ''' <summary>
        ''' Unlike ReportingYear, this year is Nullable and is not part of the key, so it may be
        ''' absent.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ComplianceYear As System.Nullable(Of Integer)
        ''' <summary>
        ''' The start and end dates are stored independently, and no ordering between them is
        ''' enforced.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReportPeriodStartDate As Date
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ReportPeriodEndDate As Date
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IndustryClassificationKey As Integer
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _TotalDirectEmissions As System.Nullable(Of Double)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _CreditsRequired As System.Nullable(Of Integer)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _FacilityName As String
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IntensityLimit As System.Nullable(Of Decimal)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _TotalCogenEmissions As System.Nullable(Of Decimal)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DeemedHeatEmissions As System.Nullable(Of Decimal)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DeemedElectricityEmissions As System.Nullable(Of Decimal)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _HeatOutput As System.Nullable(Of Decimal)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ElectricityOutput As System.Nullable(Of Decimal)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Production As System.Nullable(Of Decimal)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Intensity As System.Nullable(Of Double)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _FundCreditsPurchased As System.Nullable(Of Integer)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _OffsetsSubmitted As System.Nullable(Of Integer)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _EPCsRetired As System.Nullable(Of Integer)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _EPCsGenerated As System.Nullable(Of Integer)
        ''' <summary>
        ''' These are navigation references to related entities, held apart from
        ''' IndustryClassificationKey and FacilityKey, and each stays Nothing until it is assigned.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IndustryClassification As IndustryClassification
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Facility As Facility

        ''' <summary>
        ''' A public parameterless constructor lets instances be created empty and then filled
        ''' through the setters. An instance made this way has ReportingYear and FacilityKey at 0
        ''' and both dates at Date.MinValue until they are set.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Builds a summary with every non-Nullable scalar member set, which covers all three key
        ''' members and the report period. Values go through the property setters, but the object is
        ''' new and has no handlers yet, so no PropertyChanged events are observed. For example,
        ''' passing facilityKey 12 and reportType "A" gives an entity whose key starts (12, "A", …),
        ''' while every Nullable amount such as TotalDirectEmissions stays Nothing and must be set
        ''' afterwards.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateOilSandsAnnualSummary _
        (ByVal facilityKey As Integer, _
         ByVal regulation As String, _
         ByVal reportType As String, _
         ByVal reportingYear As Integer, _
         ByVal reportPeriodStartDate As Date, _
         ByVal reportPeriodEndDate As Date, _
         ByVal industryClassificationKey As Integer, _
         ByVal facilityName As String) _
            As OilSandsAnnualSummary

            Dim summary As New OilSandsAnnualSummary()
            summary.FacilityKey = facilityKey
            summary.Regulation = regulation
            summary.ReportType = reportType
            summary.ReportingYear = reportingYear
            summary.ReportPeriodStartDate = reportPeriodStartDate
            summary.ReportPeriodEndDate = reportPeriodEndDate
            summary.IndustryClassificationKey = industryClassificationKey
            summary.FacilityName = facilityName
            Return summary
        End Function

        ''' <summary>
        ''' This is the first key member, and the setter accepts any Integer, including 0 or
        ''' negatives, without validation. Like every setter in this class, it raises
        ''' PropertyChanged even when the new value equals the old one, so writing 5 over 5 still
        ''' notifies listeners.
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

        ''' <summary>
        ''' The string is stored as given, so both Nothing and an empty string are accepted.
        ''' </summary>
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

        ''' <summary>
        ''' This is the second key member, yet it is stored exactly as given, so the setter does not
        ''' reject Nothing.
        ''' </summary>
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
        ''' This is the third key member and also the Atom entry summary through the class-level
        ''' mapping, so changing it alters both the entry's identity and its feed text.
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
        ''' HasValue False means no compliance year was recorded, and reading .Value in that state
        ''' throws InvalidOperationException.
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

        ''' <summary>
        ''' As a Date (DateTime) this value can never be Nothing, so an unset period start reads as
        ''' Date.MinValue rather than as an empty value.
        ''' </summary>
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
        ''' The setter does not compare this value with ReportPeriodStartDate, so an end date
        ''' earlier than the start date is accepted.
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
        ''' This key value is kept separately from the IndustryClassification reference, and
        ''' assigning one does not change the other.
        ''' </summary>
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
        ''' This value is mapped to the Atom entry title. It is a Double, unlike the Decimal
        ''' cogeneration and deemed emission figures, so adding it to TotalCogenEmissions needs an
        ''' explicit conversion.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property TotalDirectEmissions() As System.Nullable(Of Double)
            Get
                Return Me._TotalDirectEmissions
            End Get
            Set(ByVal value As System.Nullable(Of Double))
                Me._TotalDirectEmissions = value
                Me.OnPropertyChanged("TotalDirectEmissions")
            End Set
        End Property

        ''' <summary>
        ''' A whole-number count that may be Nothing; Nothing means not reported and is distinct
        ''' from a reported 0.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CreditsRequired() As System.Nullable(Of Integer)
            Get
                Return Me._CreditsRequired
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._CreditsRequired = value
                Me.OnPropertyChanged("CreditsRequired")
            End Set
        End Property

        ''' <summary>
        ''' This value is also the Atom author name. It is a copy held on this entity, separate from
        ''' the Facility reference, so the two can disagree if only one of them is updated.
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
        ''' The limit is a Decimal while Intensity is a Double, so comparing them needs a conversion
        ''' such as CDbl. Under VB's lifted Nullable operators, a comparison or arithmetic step with
        ''' a Nothing operand yields Nothing rather than False or 0.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IntensityLimit() As System.Nullable(Of Decimal)
            Get
                Return Me._IntensityLimit
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._IntensityLimit = value
                Me.OnPropertyChanged("IntensityLimit")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property TotalCogenEmissions() As System.Nullable(Of Decimal)
            Get
                Return Me._TotalCogenEmissions
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._TotalCogenEmissions = value
                Me.OnPropertyChanged("TotalCogenEmissions")
            End Set
        End Property

        ''' <summary>
        ''' Cogeneration, deemed heat and deemed electricity emissions are separate Nullable Decimal
        ''' values, and this class computes no total or relation among them.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DeemedHeatEmissions() As System.Nullable(Of Decimal)
            Get
                Return Me._DeemedHeatEmissions
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._DeemedHeatEmissions = value
                Me.OnPropertyChanged("DeemedHeatEmissions")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DeemedElectricityEmissions() As System.Nullable(Of Decimal)
            Get
                Return Me._DeemedElectricityEmissions
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._DeemedElectricityEmissions = value
                Me.OnPropertyChanged("DeemedElectricityEmissions")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property HeatOutput() As System.Nullable(Of Decimal)
            Get
                Return Me._HeatOutput
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._HeatOutput = value
                Me.OnPropertyChanged("HeatOutput")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ElectricityOutput() As System.Nullable(Of Decimal)
            Get
                Return Me._ElectricityOutput
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._ElectricityOutput = value
                Me.OnPropertyChanged("ElectricityOutput")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Production() As System.Nullable(Of Decimal)
            Get
                Return Me._Production
            End Get
            Set(ByVal value As System.Nullable(Of Decimal))
                Me._Production = value
                Me.OnPropertyChanged("Production")
            End Set
        End Property

        ''' <summary>
        ''' Intensity is stored exactly as supplied and is not derived here from Production or the
        ''' emission totals, so changing those properties leaves it untouched.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Intensity() As System.Nullable(Of Double)
            Get
                Return Me._Intensity
            End Get
            Set(ByVal value As System.Nullable(Of Double))
                Me._Intensity = value
                Me.OnPropertyChanged("Intensity")
            End Set
        End Property

        ''' <summary>
        ''' Credit and offset counts are Nullable Integers, and each is set on its own with no
        ''' cross-check against CreditsRequired.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property FundCreditsPurchased() As System.Nullable(Of Integer)
            Get
                Return Me._FundCreditsPurchased
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._FundCreditsPurchased = value
                Me.OnPropertyChanged("FundCreditsPurchased")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property OffsetsSubmitted() As System.Nullable(Of Integer)
            Get
                Return Me._OffsetsSubmitted
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._OffsetsSubmitted = value
                Me.OnPropertyChanged("OffsetsSubmitted")
            End Set
        End Property

        ''' <summary>
        ''' EPCsRetired and EPCsGenerated are independent counts, and no balance between them is
        ''' checked.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EPCsRetired() As System.Nullable(Of Integer)
            Get
                Return Me._EPCsRetired
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._EPCsRetired = value
                Me.OnPropertyChanged("EPCsRetired")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EPCsGenerated() As System.Nullable(Of Integer)
            Get
                Return Me._EPCsGenerated
            End Get
            Set(ByVal value As System.Nullable(Of Integer))
                Me._EPCsGenerated = value
                Me.OnPropertyChanged("EPCsGenerated")
            End Set
        End Property

        ''' <summary>
        ''' Assigning a classification object here leaves IndustryClassificationKey unchanged, so
        ''' callers that need both in step must set both.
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
        ''' Setting Facility neither updates FacilityKey nor FacilityName.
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

#End Region

#Region "Events"

        ''' <summary>
        ''' VB creates a hidden PropertyChangedEvent field that holds the attached handlers, and
        ''' OnPropertyChanged reads that field.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Every setter calls this only after it has written the field, so a handler that reads the
        ''' property sees the new value. Because the method is Overridable, a derived class can add
        ''' work for each property name. The name string each setter passes must match the property
        ''' name exactly, or binding listeners will not react.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Nothing means no handler is attached, and in that case no PropertyChangedEventArgs
            ' object is allocated.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub

#End Region

    End Class

End Namespace
