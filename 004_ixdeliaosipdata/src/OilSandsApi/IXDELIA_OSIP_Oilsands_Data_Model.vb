' Defines two client-side entity types for a data service: a dated link record, and a per-year
' summary of production, water, emissions and credit figures. Each type keeps its values in
' private fields and exposes them through properties. Every setter writes its field and then
' reports the change by name through INotifyPropertyChanged, so bound views or change trackers can
' react. A shared Create method on each type fills only the members that are non-nullable value
' types, and every other member starts as Nothing. The EntitySet and DataServiceKey attributes tie
' each class to a named entity set and to the property that serves as its key. No setter validates
' or derives anything, so every value is stored exactly as given.
Namespace OilSandsApi
    
    '''<summary>
    '''There are no comments for PhaseDataLink in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("PhaseDataLinks"),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("DataLinkId")>  _
    Public Class PhaseDataLink
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the value of DataLinkId, which the DataServiceKey attribute on PhaseDataLink names
        ''' as the entity key. The data service client identifies a PhaseDataLink by this number, so
        ''' two instances with the same id stand for the same entity. Renaming the property would
        ''' require changing the attribute's string as well.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DataLinkId As Integer
        
        ''' <summary>
        ''' Reference-type field that stays Nothing until a caller assigns it, because
        ''' CreatePhaseDataLink does not set it. Any length or content is accepted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _LinkType As String
        
        ''' <summary>
        ''' Free-form text stored as given, and Nothing until assigned. Nothing in this class ties
        ''' it to ReferenceUrl or checks that the two agree.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReferenceValue As String
        
        ''' <summary>
        ''' Kept as a plain String and never parsed or checked as a URI here. A malformed value is
        ''' stored unchanged, and a reader must parse it before using it as an address.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ReferenceUrl As String
        
        ''' <summary>
        ''' A non-nullable Date, so it can never be Nothing. If neither CreatePhaseDataLink nor the
        ''' setter assigns it, it holds Date.MinValue, the default value of the Date type.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EffectiveDate As Date
        
        ''' <summary>
        ''' Nothing means no end has been recorded, and in that case HasValue is False. The class
        ''' does not require a termination to fall after EffectiveDate, so an end earlier than the
        ''' start is stored without complaint.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TerminationDate As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Boolean that defaults to False, so a link built with New rather than the factory is
        ''' counted in calculations unless this flag is set.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _IsExcludedFromCalculations As Boolean
        
        '''<summary>
        '''Create a new PhaseDataLink object.
        '''</summary>
        '''<param name="dataLinkId">Initial value of DataLinkId.</param>
        '''<param name="effectiveDate">Initial value of EffectiveDate.</param>
        '''<param name="isExcludedFromCalculations">Initial value of IsExcludedFromCalculations.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreatePhaseDataLink(ByVal dataLinkId As Integer, ByVal effectiveDate As Date, ByVal isExcludedFromCalculations As Boolean) As PhaseDataLink
            ' The factory takes exactly the three members that are non-nullable value types, and
            ' it assigns them through their properties rather than their fields. Each assignment
            ' calls OnPropertyChanged, but no handler can be attached to a brand-new object, so no
            ' event fires here.
            Dim phaseDataLink As PhaseDataLink = New PhaseDataLink()
            phaseDataLink.DataLinkId = dataLinkId
            phaseDataLink.EffectiveDate = effectiveDate
            ' For example, CreatePhaseDataLink(5, d, True) returns a link with DataLinkId 5,
            ' EffectiveDate d and the exclusion flag set. LinkType, ReferenceValue and
            ' ReferenceUrl are Nothing, and TerminationDate.HasValue is False.
            phaseDataLink.IsExcludedFromCalculations = isExcludedFromCalculations
            Return phaseDataLink
        End Function
        
        '''<summary>
        '''There are no comments for Property DataLinkId in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DataLinkId() As Integer
            Get
                ' Returns the stored field directly, with no computation or lazy loading, so
                ' reading the property never raises an event.
                Return Me._DataLinkId
            End Get
            Set
                ' The field is written before the notification is sent, so a handler that reads
                ' DataLinkId back sees the new value. There is no equality check, so assigning the
                ' current value again still raises PropertyChanged.
                Me._DataLinkId = value
                ' The literal must match the property name exactly. Listeners filter on this
                ' string, so renaming the property without renaming this text leaves them waiting
                ' for a name that is never sent.
                Me.OnPropertyChanged("DataLinkId")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property LinkType in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property LinkType() As String
            Get
                Return Me._LinkType
            End Get
            Set
                ' A Nothing value is accepted here and reported like any other change. Nothing is
                ' not treated as clearing or resetting the link.
                Me._LinkType = value
                Me.OnPropertyChanged("LinkType")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ReferenceValue in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReferenceValue() As String
            Get
                Return Me._ReferenceValue
            End Get
            Set
                ' Stored as given and announced under the name ReferenceValue. Changing it does
                ' not touch ReferenceUrl or raise a second notification.
                Me._ReferenceValue = value
                Me.OnPropertyChanged("ReferenceValue")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ReferenceUrl in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ReferenceUrl() As String
            Get
                Return Me._ReferenceUrl
            End Get
            Set
                ' The string is not trimmed or normalised, so values that differ only in case or
                ' spacing count as different values.
                Me._ReferenceUrl = value
                Me.OnPropertyChanged("ReferenceUrl")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property EffectiveDate in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EffectiveDate() As Date
            Get
                Return Me._EffectiveDate
            End Get
            Set
                ' Assigning a new start date does not re-check TerminationDate. An existing end
                ' date may now precede the new start.
                Me._EffectiveDate = value
                Me.OnPropertyChanged("EffectiveDate")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property TerminationDate in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TerminationDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._TerminationDate
            End Get
            Set
                ' Assigning Nothing clears the end date, and it still raises PropertyChanged under
                ' the name TerminationDate, so listeners learn of the removal too.
                Me._TerminationDate = value
                Me.OnPropertyChanged("TerminationDate")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property IsExcludedFromCalculations in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property IsExcludedFromCalculations() As Boolean
            Get
                Return Me._IsExcludedFromCalculations
            End Get
            Set
                ' Changing the flag only stores it and notifies listeners. Nothing in this class
                ' excludes the record from anything; that decision belongs to whoever reads the
                ' value.
                Me._IsExcludedFromCalculations = value
                Me.OnPropertyChanged("IsExcludedFromCalculations")
            End Set
        End Property
        
        ''' <summary>
        ''' Visual Basic backs this event with a hidden delegate field named PropertyChangedEvent.
        ''' The Implements clause lets code that holds only an INotifyPropertyChanged reference
        ''' subscribe to it.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''This property is called when the value of any property of this type
        '''is changed.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' OnPropertyChanged is Protected Overridable, so a subclass can add its own work
            ' around each notification. This test skips building event arguments when no handler
            ' is subscribed, in which case the hidden delegate field is Nothing.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                ' Passes Me as the sender and a new PropertyChangedEventArgs on every call.
                ' Handlers run synchronously before the setter returns, so an exception thrown in
                ' a handler surfaces from the property assignment itself.
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    '''<summary>
    '''There are no comments for YearlySummary in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("YearlySummaries"),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("YearlySummaryId")>  _
    Public Class YearlySummary
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the value of YearlySummaryId, the key named by the DataServiceKey attribute on
        ''' YearlySummary. The data service client addresses and tracks each summary in the
        ''' YearlySummaries set by this number.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _YearlySummaryId As Integer
        
        ''' <summary>
        ''' A plain Integer that defaults to 0 when unset. No range is enforced, and nothing in this
        ''' class stops two summaries from sharing the same Year.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Year As Integer
        
        ''' <summary>
        ''' Like most measures in this class, this field is nullable, so a figure that was never
        ''' reported is Nothing rather than 0. In Visual Basic, adding a Nothing operand to a
        ''' Nullable(Of Decimal) yields Nothing, so a caller's sum across these fields becomes
        ''' Nothing if any one of them is missing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalBitumen As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalSyntheticCrudeOil As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalMarketableInSituBitumen As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalMarketableOilSandsProduction As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Water figures are kept as independent values. Brackish use, fresh use, diversion and
        ''' return are not checked against each other, and none of them is computed from the others.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _BrackishWaterUse As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FreshWaterUse As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _WaterDiversion As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _WaterReturn As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Production is one of only three members of YearlySummary that cannot be Nothing. It
        ''' defaults to 0 when set neither by CreateYearlySummary nor by the setter.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Production As Decimal
        
        ''' <summary>
        ''' Intensities are stored, not calculated. For example, setting FreshWaterUse to 100 and
        ''' Production to 50 leaves FreshWaterUseIntensity unchanged until it is assigned directly,
        ''' so the fields can disagree.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FreshWaterUseIntensity As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _BrackishWaterUseIntensity As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Like the other two intensity fields, this one is not derived from them. It is not kept
        ''' equal to their sum.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalWaterUseIntensity As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The total is not the sum of its parts here. Setting GHGFromElectricity to 10 and
        ''' GHGFromProduction to 20 leaves TotalGHGEmissions at Nothing unless it is assigned.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalGHGEmissions As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _GHGFromElectricity As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _GHGFromProduction As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CogenEfficiencyCredit As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Credit counts are Nullable(Of Integer), so only whole numbers fit. A caller converting
        ''' from Decimal must round or truncate before assigning.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EPCsGenerated As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EPCsRetired As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _FundCreditsPurchased As Global.System.Nullable(Of Integer)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _OffsetsSubmitted As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' The compliance amounts that follow are Nullable(Of Decimal), unlike the integer counts
        ''' above. No relation between required credits and the counts is enforced.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CreditsRequired As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _TotalCompliance As Global.System.Nullable(Of Decimal)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EmissionsNetCompliance As Global.System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' The lowercase i in this name is part of the identifier and of the notification string,
        ''' so listeners must match it exactly.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Emissionsintensity As Global.System.Nullable(Of Decimal)
        
        '''<summary>
        '''Create a new YearlySummary object.
        '''</summary>
        '''<param name="yearlySummaryId">Initial value of YearlySummaryId.</param>
        '''<param name="year">Initial value of Year.</param>
        '''<param name="production">Initial value of Production.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateYearlySummary(ByVal yearlySummaryId As Integer, ByVal year As Integer, ByVal production As Decimal) As YearlySummary
            ' The factory sets only YearlySummaryId, Year and Production, the value types that
            ' cannot be Nothing. For example, CreateYearlySummary(7, 2, 12.5D) yields a summary
            ' with those three values and every other measure as Nothing.
            Dim yearlySummary As YearlySummary = New YearlySummary()
            yearlySummary.YearlySummaryId = yearlySummaryId
            yearlySummary.Year = year
            ' Assigned through the property like the two members before it. No handler can be
            ' attached yet, so these calls raise no events.
            yearlySummary.Production = production
            Return yearlySummary
        End Function
        
        '''<summary>
        '''There are no comments for Property YearlySummaryId in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property YearlySummaryId() As Integer
            Get
                ' A plain read of the key field. A reader may see 0 on an instance created with
                ' New and never given an id.
                Return Me._YearlySummaryId
            End Get
            Set
                Me._YearlySummaryId = value
                Me.OnPropertyChanged("YearlySummaryId")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Year in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Year() As Integer
            Get
                Return Me._Year
            End Get
            Set
                ' Changing Year does not update any other figure. The summary's contents are not
                ' moved or recalculated for a different year.
                Me._Year = value
                Me.OnPropertyChanged("Year")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property TotalBitumen in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalBitumen() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalBitumen
            End Get
            Set
                ' Assigning a value raises PropertyChanged even when it equals the stored one. A
                ' listener that reacts to every event must tolerate repeats.
                Me._TotalBitumen = value
                Me.OnPropertyChanged("TotalBitumen")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property TotalSyntheticCrudeOil in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property TotalMarketableInSituBitumen in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property TotalMarketableOilSandsProduction in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalMarketableOilSandsProduction() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalMarketableOilSandsProduction
            End Get
            Set
                ' Not computed from TotalBitumen, TotalSyntheticCrudeOil or
                ' TotalMarketableInSituBitumen. Each of those is set on its own, and so is this
                ' one.
                Me._TotalMarketableOilSandsProduction = value
                Me.OnPropertyChanged("TotalMarketableOilSandsProduction")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property BrackishWaterUse in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property FreshWaterUse in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property WaterDiversion in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property WaterReturn in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property Production in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Production() As Decimal
            Get
                Return Me._Production
            End Get
            Set
                ' Production accepts zero or negative values. Because intensities are not divided
                ' by it anywhere here, a zero never causes a division error in this class.
                Me._Production = value
                Me.OnPropertyChanged("Production")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property FreshWaterUseIntensity in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property BrackishWaterUseIntensity in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property TotalWaterUseIntensity in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalWaterUseIntensity() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalWaterUseIntensity
            End Get
            Set
                ' Setting this to Nothing clears it and still notifies listeners under
                ' TotalWaterUseIntensity.
                Me._TotalWaterUseIntensity = value
                Me.OnPropertyChanged("TotalWaterUseIntensity")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property TotalGHGEmissions in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalGHGEmissions() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalGHGEmissions
            End Get
            Set
                ' Updating the total leaves GHGFromElectricity and GHGFromProduction as they were.
                ' Keeping the three consistent is left to the caller.
                Me._TotalGHGEmissions = value
                Me.OnPropertyChanged("TotalGHGEmissions")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property GHGFromElectricity in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property GHGFromProduction in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property CogenEfficiencyCredit in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property EPCsGenerated in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property EPCsGenerated() As Global.System.Nullable(Of Integer)
            Get
                Return Me._EPCsGenerated
            End Get
            Set
                ' The integer counts accept negative numbers, since there is no guard before the
                ' field is written.
                Me._EPCsGenerated = value
                Me.OnPropertyChanged("EPCsGenerated")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property EPCsRetired in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property FundCreditsPurchased in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property OffsetsSubmitted in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property CreditsRequired in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property TotalCompliance in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property TotalCompliance() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._TotalCompliance
            End Get
            Set
                ' Stored and announced like every other measure. Nothing here compares it with
                ' CreditsRequired or EmissionsNetCompliance.
                Me._TotalCompliance = value
                Me.OnPropertyChanged("TotalCompliance")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property EmissionsNetCompliance in the schema.
        '''</summary>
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
        
        '''<summary>
        '''There are no comments for Property Emissionsintensity in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Emissionsintensity() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._Emissionsintensity
            End Get
            Set
                ' The notification string keeps the same lowercase spelling as the property, so a
                ' listener filtering on Emissionsintensity receives it.
                Me._Emissionsintensity = value
                Me.OnPropertyChanged("Emissionsintensity")
            End Set
        End Property
        
        ''' <summary>
        ''' YearlySummary declares its own event with its own hidden delegate field, so handlers
        ''' subscribed to one PhaseDataLink or YearlySummary never hear changes from another
        ''' instance.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''This property is called when the value of any property of this type
        '''is changed.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' Returns without building event arguments when no handler is attached. That is the
            ' state of every instance until something subscribes to it.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                ' Each call creates new event arguments that carry only the property name.
                ' Listeners must read the property from the sender to learn the new value, because
                ' the old value is not passed.
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
End Namespace
