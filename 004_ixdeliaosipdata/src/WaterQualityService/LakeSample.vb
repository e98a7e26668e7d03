' Represents one sample record as a client-side OData entity, keyed by the pair StationNo plus
' SampleDate and exposed through the entity set named LakeSamples. Most of the class is a run of
' Nullable Decimal measurements that follow one pattern: a getter returns a private backing field,
' and a setter writes that field and then calls OnPropertyChanged with the property's own name.
' OnPropertyChanged raises the PropertyChanged event, so data-binding or change-tracking listeners
' learn which member moved. No member derives, validates or converts a value, so every figure
' holds exactly what was last assigned or read from the service.
Option Strict On
Option Explicit On


Namespace WaterQualityService
    
    '''<summary>
    '''There are no comments for LakeSamples in the schema.
    '''</summary>
    <Microsoft.OData.Client.KeyAttribute(New String() {"StationNo", "SampleDate"}),  _
     Microsoft.OData.Client.EntitySetAttribute("LakeSamples"),  _
     Microsoft.OData.Client.OriginalNameAttribute("LakeSample")>  _
    Public Class LakeSample
        Inherits Microsoft.OData.Client.BaseEntityType
        Implements System.ComponentModel.INotifyPropertyChanged
        
        '''<summary>
        '''Create a new LakeSample object.
        '''</summary>
        '''<param name="sampleDate">Initial value of SampleDate.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Shared Function CreateLakeSample(sampleDate As System.DateTimeOffset) As LakeSample
            ' Starts from an instance whose every measurement is Nothing and whose StationNo is
            ' Nothing, because none of those fields has an initializer.
            Dim newSample As LakeSample = New LakeSample()
            ' Only SampleDate is taken as a parameter, since it is the sole non-nullable member;
            ' it goes through the property setter, so PropertyChanged fires once with "SampleDate"
            ' even on this fresh object, though no listener can be attached yet.
            newSample.SampleDate = sampleDate
            ' The caller still has to assign StationNo to complete the composite key; until then
            ' the key pair is (Nothing, sampleDate), and the returned object has no Station
            ' reference.
            Return newSample
        End Function
        
        '''<summary>
        '''There are no comments for Property SecchiDiskTranparency in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("SecchiDiskTranparency")>  _
        Public Property SecchiDiskTranparency As System.Nullable(Of Decimal)
            Get
                ' Returns the stored value with no computation, so an unset reading comes back as
                ' Nothing rather than zero.
                Return Me._SecchiDiskTranparency
            End Get
            Set
                ' The field is written before the notification on the next line, so any handler
                ' that reads SecchiDiskTranparency inside PropertyChanged already sees the new
                ' value; swapping the two lines would hand listeners the stale one.
                Me._SecchiDiskTranparency = value
                ' The literal must match the property name character for character, including its
                ' spelling, because listeners match on this string; a rename of the property that
                ' leaves this text behind would notify a name that no longer exists.
                Me.OnPropertyChanged("SecchiDiskTranparency")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for SecchiDiskTranparency; as a Nullable structure it starts with HasValue
        ''' False, which is how an unreported reading is distinguished from a measured zero.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SecchiDiskTranparency As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property ChlorophyllAll in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("ChlorophyllAll")>  _
        Public Property ChlorophyllAll As System.Nullable(Of Decimal)
            Get
                ' Plain read of the field; nothing here rounds or rescales the Decimal, so 0.015
                ' stored is 0.015 returned, exactly, because Decimal keeps base-10 digits.
                Return Me._ChlorophyllAll
            End Get
            Set
                ' Under Option Strict On a Double cannot be assigned here implicitly:
                ' sample.ChlorophyllAll = 2.5 will not compile, while CDec(2.5) or the literal
                ' 2.5D will.
                Me._ChlorophyllAll = value
                ' There is no check for an unchanged value, so assigning the same number twice
                ' raises PropertyChanged twice.
                Me.OnPropertyChanged("ChlorophyllAll")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing and changes only through the ChlorophyllAll setter, since the field is
        ''' private to this class.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _ChlorophyllAll As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property PhosphorusTotal in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("PhosphorusTotal")>  _
        Public Property PhosphorusTotal As System.Nullable(Of Decimal)
            Get
                ' Callers comparing this value should expect VB lifted semantics: If
                ' sample.PhosphorusTotal > 0.1D Then evaluates to Nothing when the field is
                ' Nothing, and If treats that as False.
                Return Me._PhosphorusTotal
            End Get
            Set
                ' Stores the total as given; it is not checked against PhosphorusTotalDissolved,
                ' so a dissolved figure larger than the total is accepted.
                Me._PhosphorusTotal = value
                ' Raised after every assignment, Nothing included, so clearing a reading is
                ' announced the same way as setting one.
                Me.OnPropertyChanged("PhosphorusTotal")
            End Set
        End Property
        ''' <summary>
        ''' Independent storage: PhosphorusTotal and PhosphorusTotalDissolved never read or write
        ''' each other's field.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _PhosphorusTotal As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property PhosphorusTotalDissolved in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("PhosphorusTotalDissolved")>  _
        Public Property PhosphorusTotalDissolved As System.Nullable(Of Decimal)
            Get
                ' Returns Nothing if the dissolved fraction was never supplied, even when
                ' PhosphorusTotal has a value.
                Return Me._PhosphorusTotalDissolved
            End Get
            Set
                ' Assigning Nothing sets HasValue to False; calling GetValueOrDefault afterwards
                ' would return 0, which can no longer be told apart from a real zero.
                Me._PhosphorusTotalDissolved = value
                Me.OnPropertyChanged("PhosphorusTotalDissolved")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for PhosphorusTotalDissolved, left at Nothing until the setter runs.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _PhosphorusTotalDissolved As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property AmmoniaDissolved in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("AmmoniaDissolved")>  _
        Public Property AmmoniaDissolved As System.Nullable(Of Decimal)
            Get
                ' Returns the stored dissolved reading only; AmmoniaTotal is a separate field and
                ' is never consulted.
                Return Me._AmmoniaDissolved
            End Get
            Set
                ' Accepts negative numbers as well, since the setter performs no range check on
                ' any measurement.
                Me._AmmoniaDissolved = value
                ' The event argument carries only the name "AmmoniaDissolved", not the old or new
                ' value, so a handler that needs the value must read the property again.
                Me.OnPropertyChanged("AmmoniaDissolved")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _AmmoniaDissolved As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property AmmoniaTotal in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("AmmoniaTotal")>  _
        Public Property AmmoniaTotal As System.Nullable(Of Decimal)
            Get
                ' Straight read of the AmmoniaTotal field.
                Return Me._AmmoniaTotal
            End Get
            Set
                ' Lifted arithmetic applies if callers combine fields: AmmoniaTotal -
                ' AmmoniaDissolved with 0.30 and 0.12 gives 0.18, but with either operand Nothing
                ' the result is Nothing.
                Me._AmmoniaTotal = value
                ' Notifies under "AmmoniaTotal", which equals both the property name and the
                ' OriginalName mapped for the service.
                Me.OnPropertyChanged("AmmoniaTotal")
            End Set
        End Property
        ''' <summary>
        ''' Starts unset; HasValue is False until something assigns AmmoniaTotal.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _AmmoniaTotal As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property NitrogenNO3NO2 in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("NitrogenNO3NO2")>  _
        Public Property NitrogenNO3NO2 As System.Nullable(Of Decimal)
            Get
                ' Returns the combined reading as stored; it is not the sum of NitrogenNitrate and
                ' NitrogenNitrite.
                Return Me._NitrogenNO3NO2
            End Get
            Set
                ' Writing here leaves NitrogenNitrate and NitrogenNitrite untouched, so the three
                ' can disagree and nothing in this class reconciles them.
                Me._NitrogenNO3NO2 = value
                ' Uses the exact string "NitrogenNO3NO2"; listeners bound to that name refresh
                ' when it fires.
                Me.OnPropertyChanged("NitrogenNO3NO2")
            End Set
        End Property
        ''' <summary>
        ''' Private storage for NitrogenNO3NO2, initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NitrogenNO3NO2 As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property NitrogenDissolvedNO3NO2 in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("NitrogenDissolvedNO3NO2")>  _
        Public Property NitrogenDissolvedNO3NO2 As System.Nullable(Of Decimal)
            Get
                ' Returns Nothing when only the non-dissolved NitrogenNO3NO2 was reported.
                Return Me._NitrogenDissolvedNO3NO2
            End Get
            Set
                ' The field update precedes the event, the same order every setter in this class
                ' keeps.
                Me._NitrogenDissolvedNO3NO2 = value
                ' Raised unconditionally, so writing the existing value still produces a
                ' notification.
                Me.OnPropertyChanged("NitrogenDissolvedNO3NO2")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for NitrogenDissolvedNO3NO2, separate from the NitrogenNO3NO2 field.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NitrogenDissolvedNO3NO2 As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property NitrogenDissolvedNitrate in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("NitrogenDissolvedNitrate")>  _
        Public Property NitrogenDissolvedNitrate As System.Nullable(Of Decimal)
            Get
                ' Reads the dissolved nitrate field only.
                Return Me._NitrogenDissolvedNitrate
            End Get
            Set
                ' Stores whatever Decimal precision the caller provides; no scale is enforced, so
                ' 1.2D and 1.20D are kept as given.
                Me._NitrogenDissolvedNitrate = value
                ' The name here is the one a binding path must use to refresh on this property.
                Me.OnPropertyChanged("NitrogenDissolvedNitrate")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing; changes only through NitrogenDissolvedNitrate.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NitrogenDissolvedNitrate As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property NitrogenNitrate in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("NitrogenNitrate")>  _
        Public Property NitrogenNitrate As System.Nullable(Of Decimal)
            Get
                ' Returns the nitrate value; it is not derived from NitrogenNO3NO2 minus
                ' NitrogenNitrite.
                Return Me._NitrogenNitrate
            End Get
            Set
                ' Example of lifted addition callers may rely on: NitrogenNitrate 0.40 plus
                ' NitrogenNitrite 0.02 yields 0.42, but if NitrogenNitrite is Nothing the sum is
                ' Nothing rather than 0.40.
                Me._NitrogenNitrate = value
                ' Notification follows the write so handlers never observe a half-updated state
                ' for this property.
                Me.OnPropertyChanged("NitrogenNitrate")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for NitrogenNitrate.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NitrogenNitrate As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property NitrogenNitrite in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("NitrogenNitrite")>  _
        Public Property NitrogenNitrite As System.Nullable(Of Decimal)
            Get
                ' Straight read of the nitrite field.
                Return Me._NitrogenNitrite
            End Get
            Set
                ' No lower bound is applied, so a negative entry is stored as is.
                Me._NitrogenNitrite = value
                ' Raised with "NitrogenNitrite"; its dissolved counterpart raises under its own
                ' distinct name.
                Me.OnPropertyChanged("NitrogenNitrite")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing, meaning no nitrite reading.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NitrogenNitrite As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property NitrogenDissolvedNitrite in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("NitrogenDissolvedNitrite")>  _
        Public Property NitrogenDissolvedNitrite As System.Nullable(Of Decimal)
            Get
                ' Returns the dissolved nitrite value independently of NitrogenNitrite.
                Return Me._NitrogenDissolvedNitrite
            End Get
            Set
                ' Assigning Nothing here clears only this member.
                Me._NitrogenDissolvedNitrite = value
                ' Each assignment produces exactly one PropertyChanged call with this name.
                Me.OnPropertyChanged("NitrogenDissolvedNitrite")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for NitrogenDissolvedNitrite.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NitrogenDissolvedNitrite As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property NitrogenTotalKjeldahl in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("NitrogenTotalKjeldahl")>  _
        Public Property NitrogenTotalKjeldahl As System.Nullable(Of Decimal)
            Get
                ' Reads the stored value; it is not computed from the other nitrogen fields.
                Return Me._NitrogenTotalKjeldahl
            End Get
            Set
                ' Stored separately, so TotalNitrogen does not change when this one does.
                Me._NitrogenTotalKjeldahl = value
                ' The string literal "NitrogenTotalKjeldahl" is the only link between this setter
                ' and its listeners.
                Me.OnPropertyChanged("NitrogenTotalKjeldahl")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _NitrogenTotalKjeldahl As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property TotalNitrogen in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("TotalNitrogen")>  _
        Public Property TotalNitrogen As System.Nullable(Of Decimal)
            Get
                ' Returns the stored total as delivered, not a sum of the nitrogen members above;
                ' changing NitrogenNitrate leaves this value untouched.
                Return Me._TotalNitrogen
            End Get
            Set
                ' Accepts any Decimal, including one smaller than NitrogenTotalKjeldahl; no
                ' cross-field rule is enforced.
                Me._TotalNitrogen = value
                ' Raises once per write, after the field is updated.
                Me.OnPropertyChanged("TotalNitrogen")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for TotalNitrogen, independent of every other nitrogen field.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _TotalNitrogen As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property SpecificConductanceLab in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("SpecificConductanceLab")>  _
        Public Property SpecificConductanceLab As System.Nullable(Of Decimal)
            Get
                ' Returns the lab conductance reading as stored.
                Return Me._SpecificConductanceLab
            End Get
            Set
                ' Under Option Strict On an Integer widens to Decimal implicitly, so
                ' SpecificConductanceLab = 250 compiles, whereas a Double does not.
                Me._SpecificConductanceLab = value
                ' Listeners keyed on "SpecificConductanceLab" refresh here.
                Me.OnPropertyChanged("SpecificConductanceLab")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SpecificConductanceLab As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property TotalDissolvedSolids in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("TotalDissolvedSolids")>  _
        Public Property TotalDissolvedSolids As System.Nullable(Of Decimal)
            Get
                ' Reads the field only; it is not derived from the ResidueFilterable or
                ' ResidueNonFilterable values.
                Return Me._TotalDissolvedSolids
            End Get
            Set
                ' Writing here does not touch either residue field.
                Me._TotalDissolvedSolids = value
                ' Fires even when the new value equals the old one.
                Me.OnPropertyChanged("TotalDissolvedSolids")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for TotalDissolvedSolids.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _TotalDissolvedSolids As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property ResidueFilterable in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("ResidueFilterable")>  _
        Public Property ResidueFilterable As System.Nullable(Of Decimal)
            Get
                ' Returns Nothing until a value is assigned.
                Return Me._ResidueFilterable
            End Get
            Set
                ' No check against TotalDissolvedSolids is applied.
                Me._ResidueFilterable = value
                ' Notification name matches the property and its OriginalName.
                Me.OnPropertyChanged("ResidueFilterable")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for ResidueFilterable.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _ResidueFilterable As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property ResidueNonFilterable in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("ResidueNonFilterable")>  _
        Public Property ResidueNonFilterable As System.Nullable(Of Decimal)
            Get
                ' Straight read of the non-filterable residue.
                Return Me._ResidueNonFilterable
            End Get
            Set
                ' Lifted addition of ResidueFilterable and this value yields Nothing if either
                ' side is Nothing.
                Me._ResidueNonFilterable = value
                ' Raised after the field changes.
                Me.OnPropertyChanged("ResidueNonFilterable")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _ResidueNonFilterable As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property PhLab in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("PhLab")>  _
        Public Property PhLab As System.Nullable(Of Decimal)
            Get
                ' Returns the lab pH as a Decimal; no range such as 0 to 14 is applied anywhere
                ' here.
                Return Me._PhLab
            End Get
            Set
                ' A value like 7.25D is stored exactly; 7.25 as a Double literal would need CDec
                ' under Option Strict On.
                Me._PhLab = value
                ' The notification carries "PhLab" only; listeners re-read the property to get
                ' 7.25.
                Me.OnPropertyChanged("PhLab")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for PhLab; Nothing means no lab pH was reported.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _PhLab As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property AlkalinityTotal in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("AlkalinityTotal")>  _
        Public Property AlkalinityTotal As System.Nullable(Of Decimal)
            Get
                ' Returns the stored total alkalinity; it is not combined with
                ' AlkalinityPhenolphthalein.
                Return Me._AlkalinityTotal
            End Get
            Set
                ' Each alkalinity member has its own field, so setting one never resets the other.
                Me._AlkalinityTotal = value
                ' Raised unconditionally after the write.
                Me.OnPropertyChanged("AlkalinityTotal")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _AlkalinityTotal As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property AlkalinityPhenolphthalein in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("AlkalinityPhenolphthalein")>  _
        Public Property AlkalinityPhenolphthalein As System.Nullable(Of Decimal)
            Get
                ' Reads only this member's field.
                Return Me._AlkalinityPhenolphthalein
            End Get
            Set
                ' Zero is stored as a value with HasValue True, which differs from Nothing meaning
                ' unreported.
                Me._AlkalinityPhenolphthalein = value
                ' Listeners keyed on this exact, case-matching name refresh here.
                Me.OnPropertyChanged("AlkalinityPhenolphthalein")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for AlkalinityPhenolphthalein.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _AlkalinityPhenolphthalein As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property HardnessTotal in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("HardnessTotal")>  _
        Public Property HardnessTotal As System.Nullable(Of Decimal)
            Get
                ' Returns HardnessTotal only; HardnessTotal2 is never consulted.
                Return Me._HardnessTotal
            End Get
            Set
                ' Setting this does not copy into HardnessTotal2, so the two can hold different
                ' numbers.
                Me._HardnessTotal = value
                ' The name string lacks the trailing 2, which keeps this notification separate
                ' from the one HardnessTotal2 raises.
                Me.OnPropertyChanged("HardnessTotal")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for HardnessTotal.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _HardnessTotal As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property HardnessTotal2 in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("HardnessTotal2")>  _
        Public Property HardnessTotal2 As System.Nullable(Of Decimal)
            Get
                ' Reads its own field; it has no fallback to HardnessTotal when unset.
                Return Me._HardnessTotal2
            End Get
            Set
                ' Independent assignment; HardnessTotal keeps its value.
                Me._HardnessTotal2 = value
                ' Notifies under "HardnessTotal2"; swapping this literal with the one above would
                ' refresh the wrong binding.
                Me.OnPropertyChanged("HardnessTotal2")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for HardnessTotal2, initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _HardnessTotal2 As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Bicarbonate in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Bicarbonate")>  _
        Public Property Bicarbonate As System.Nullable(Of Decimal)
            Get
                ' Returns Bicarbonate; BicarbonateLab is separate storage.
                Return Me._Bicarbonate
            End Get
            Set
                ' The value is not derived from the alkalinity fields and is kept as given.
                Me._Bicarbonate = value
                ' Raised with "Bicarbonate" after the write.
                Me.OnPropertyChanged("Bicarbonate")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Bicarbonate As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property BicarbonateLab in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("BicarbonateLab")>  _
        Public Property BicarbonateLab As System.Nullable(Of Decimal)
            Get
                ' Straight read of the lab variant.
                Return Me._BicarbonateLab
            End Get
            Set
                ' Updating this leaves Bicarbonate unchanged.
                Me._BicarbonateLab = value
                ' Fires even for Nothing, clearing the reading.
                Me.OnPropertyChanged("BicarbonateLab")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for BicarbonateLab.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _BicarbonateLab As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Carbonate in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Carbonate")>  _
        Public Property Carbonate As System.Nullable(Of Decimal)
            Get
                ' Returns Carbonate independently of CarbonateDissolved.
                Return Me._Carbonate
            End Get
            Set
                ' No relation to the other carbonate fields is enforced.
                Me._Carbonate = value
                ' The name string matches the property name.
                Me.OnPropertyChanged("Carbonate")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for Carbonate.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Carbonate As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CarbonateDissolved in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CarbonateDissolved")>  _
        Public Property CarbonateDissolved As System.Nullable(Of Decimal)
            Get
                ' Reads only the dissolved carbonate field.
                Return Me._CarbonateDissolved
            End Get
            Set
                ' Assigning the same value again is not skipped.
                Me._CarbonateDissolved = value
                ' Listeners bound to "CarbonateDissolved" refresh.
                Me.OnPropertyChanged("CarbonateDissolved")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CarbonateDissolved As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property ChlorideDissolved in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("ChlorideDissolved")>  _
        Public Property ChlorideDissolved As System.Nullable(Of Decimal)
            Get
                ' Returns the chloride value as stored.
                Return Me._ChlorideDissolved
            End Get
            Set
                ' Accepts any Decimal; no unit conversion is done.
                Me._ChlorideDissolved = value
                ' Raised after the field write.
                Me.OnPropertyChanged("ChlorideDissolved")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for ChlorideDissolved.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _ChlorideDissolved As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property SulphateDissolved in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("SulphateDissolved")>  _
        Public Property SulphateDissolved As System.Nullable(Of Decimal)
            Get
                ' Returns the sulphate value; reads with Nothing propagate through any lifted
                ' arithmetic.
                Return Me._SulphateDissolved
            End Get
            Set
                ' Stores the value with no validation.
                Me._SulphateDissolved = value
                ' Notifies under "SulphateDissolved".
                Me.OnPropertyChanged("SulphateDissolved")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SulphateDissolved As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CalciumDissolvedFiltered in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CalciumDissolvedFiltered")>  _
        Public Property CalciumDissolvedFiltered As System.Nullable(Of Decimal)
            Get
                ' Returns the filtered calcium figure, separate from CalciumDissolved and from
                ' both extractable calcium members.
                Return Me._CalciumDissolvedFiltered
            End Get
            Set
                ' Setting this does not change CalciumDissolved.
                Me._CalciumDissolvedFiltered = value
                ' The event name distinguishes this from "CalciumDissolved".
                Me.OnPropertyChanged("CalciumDissolvedFiltered")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for CalciumDissolvedFiltered.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CalciumDissolvedFiltered As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CalciumDissolved in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CalciumDissolved")>  _
        Public Property CalciumDissolved As System.Nullable(Of Decimal)
            Get
                ' Reads its own field; it has no fallback to the filtered value.
                Return Me._CalciumDissolved
            End Get
            Set
                ' Independent of every other calcium field.
                Me._CalciumDissolved = value
                ' Raised once per assignment.
                Me.OnPropertyChanged("CalciumDissolved")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CalciumDissolved As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property MagnesiumDissolvedFiltered in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("MagnesiumDissolvedFiltered")>  _
        Public Property MagnesiumDissolvedFiltered As System.Nullable(Of Decimal)
            Get
                ' Straight read of the filtered magnesium value.
                Return Me._MagnesiumDissolvedFiltered
            End Get
            Set
                ' Does not affect MagnesiumExtractable or Magnesium25Extractable.
                Me._MagnesiumDissolvedFiltered = value
                ' The name matches the OriginalName, so binding and service naming agree.
                Me.OnPropertyChanged("MagnesiumDissolvedFiltered")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for MagnesiumDissolvedFiltered.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _MagnesiumDissolvedFiltered As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property SodiumDissolvedFiltered in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("SodiumDissolvedFiltered")>  _
        Public Property SodiumDissolvedFiltered As System.Nullable(Of Decimal)
            Get
                ' Returns Nothing until assigned.
                Return Me._SodiumDissolvedFiltered
            End Get
            Set
                ' Stored as given.
                Me._SodiumDissolvedFiltered = value
                ' Raised after the update.
                Me.OnPropertyChanged("SodiumDissolvedFiltered")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for SodiumDissolvedFiltered.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SodiumDissolvedFiltered As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property PotassiumDissolvedFiltered in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("PotassiumDissolvedFiltered")>  _
        Public Property PotassiumDissolvedFiltered As System.Nullable(Of Decimal)
            Get
                ' Reads the potassium field.
                Return Me._PotassiumDissolvedFiltered
            End Get
            Set
                ' No range check is applied.
                Me._PotassiumDissolvedFiltered = value
                ' Notifies under "PotassiumDissolvedFiltered".
                Me.OnPropertyChanged("PotassiumDissolvedFiltered")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _PotassiumDissolvedFiltered As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property FluorideDissolved in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("FluorideDissolved")>  _
        Public Property FluorideDissolved As System.Nullable(Of Decimal)
            Get
                ' Returns the fluoride value as stored.
                Return Me._FluorideDissolved
            End Get
            Set
                ' Zero and Nothing stay distinct here, as with every Nullable member.
                Me._FluorideDissolved = value
                ' Fires after the write.
                Me.OnPropertyChanged("FluorideDissolved")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for FluorideDissolved.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _FluorideDissolved As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CarbonDissolvedOrganic in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CarbonDissolvedOrganic")>  _
        Public Property CarbonDissolvedOrganic As System.Nullable(Of Decimal)
            Get
                ' Returns dissolved organic carbon; it is not linked to the total organic carbon
                ' members.
                Return Me._CarbonDissolvedOrganic
            End Get
            Set
                ' Stored independently of CarbonTotalOrganic and TotalOrganicCarbon.
                Me._CarbonDissolvedOrganic = value
                ' The event name is specific to this member.
                Me.OnPropertyChanged("CarbonDissolvedOrganic")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CarbonDissolvedOrganic As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property SilicaDissolved in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("SilicaDissolved")>  _
        Public Property SilicaDissolved As System.Nullable(Of Decimal)
            Get
                ' Returns SilicaDissolved only.
                Return Me._SilicaDissolved
            End Get
            Set
                ' The two SilicaReactive members keep their own values when this changes.
                Me._SilicaDissolved = value
                ' Raised unconditionally.
                Me.OnPropertyChanged("SilicaDissolved")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for SilicaDissolved.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SilicaDissolved As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property SilicaReactive in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("SilicaReactive")>  _
        Public Property SilicaReactive As System.Nullable(Of Decimal)
            Get
                ' Reads the reactive silica field.
                Return Me._SilicaReactive
            End Get
            Set
                ' Independent of SilicaReactiveFiltered.
                Me._SilicaReactive = value
                ' The literal omits "Filtered", which keeps it distinct from the next member's
                ' notification.
                Me.OnPropertyChanged("SilicaReactive")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SilicaReactive As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property SilicaReactiveFiltered in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("SilicaReactiveFiltered")>  _
        Public Property SilicaReactiveFiltered As System.Nullable(Of Decimal)
            Get
                ' Returns the filtered reactive silica value.
                Return Me._SilicaReactiveFiltered
            End Get
            Set
                ' Does not alter SilicaReactive.
                Me._SilicaReactiveFiltered = value
                ' Listeners keyed on this full name refresh.
                Me.OnPropertyChanged("SilicaReactiveFiltered")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for SilicaReactiveFiltered.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SilicaReactiveFiltered As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Calcium43Extractable in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Calcium43Extractable")>  _
        Public Property Calcium43Extractable As System.Nullable(Of Decimal)
            Get
                ' Returns this field; CalciumExtractable is separate storage and is not consulted.
                Return Me._Calcium43Extractable
            End Get
            Set
                ' Writing here leaves CalciumExtractable as it was.
                Me._Calcium43Extractable = value
                ' The name includes the digits exactly as in the property name.
                Me.OnPropertyChanged("Calcium43Extractable")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Calcium43Extractable As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property Magnesium25Extractable in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Magnesium25Extractable")>  _
        Public Property Magnesium25Extractable As System.Nullable(Of Decimal)
            Get
                ' Reads only Magnesium25Extractable's field.
                Return Me._Magnesium25Extractable
            End Get
            Set
                ' Independent of MagnesiumExtractable.
                Me._Magnesium25Extractable = value
                ' Notifies with the digit-bearing name.
                Me.OnPropertyChanged("Magnesium25Extractable")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for Magnesium25Extractable.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Magnesium25Extractable As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CarbonTotalOrganic in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CarbonTotalOrganic")>  _
        Public Property CarbonTotalOrganic As System.Nullable(Of Decimal)
            Get
                ' CarbonTotalOrganic, CarbonTotalOrganic2 and TotalOrganicCarbon are three
                ' separate fields; this getter returns only the first.
                Return Me._CarbonTotalOrganic
            End Get
            Set
                ' Assigning here does not copy into the other two organic carbon members.
                Me._CarbonTotalOrganic = value
                ' Its notification name differs from "TotalOrganicCarbon" only in word order, so
                ' bindings must use the exact string.
                Me.OnPropertyChanged("CarbonTotalOrganic")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for CarbonTotalOrganic.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CarbonTotalOrganic As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CarbonTotalOrganic2 in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CarbonTotalOrganic2")>  _
        Public Property CarbonTotalOrganic2 As System.Nullable(Of Decimal)
            Get
                ' Has no fallback to CarbonTotalOrganic when this one is Nothing.
                Return Me._CarbonTotalOrganic2
            End Get
            Set
                ' Independent write.
                Me._CarbonTotalOrganic2 = value
                ' Raised with the "2" suffix.
                Me.OnPropertyChanged("CarbonTotalOrganic2")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CarbonTotalOrganic2 As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property TotalOrganicCarbon in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("TotalOrganicCarbon")>  _
        Public Property TotalOrganicCarbon As System.Nullable(Of Decimal)
            Get
                ' Returns its own field, distinct from CarbonTotalOrganic.
                Return Me._TotalOrganicCarbon
            End Get
            Set
                ' No reconciliation with the similarly named members is done.
                Me._TotalOrganicCarbon = value
                ' Notifies under "TotalOrganicCarbon".
                Me.OnPropertyChanged("TotalOrganicCarbon")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for TotalOrganicCarbon.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _TotalOrganicCarbon As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CarbonTotalInorganic in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CarbonTotalInorganic")>  _
        Public Property CarbonTotalInorganic As System.Nullable(Of Decimal)
            Get
                ' CarbonTotalInorganic and TotalInorganicCarbon each keep their own value; this
                ' returns the first.
                Return Me._CarbonTotalInorganic
            End Get
            Set
                ' Writing here does not update TotalInorganicCarbon.
                Me._CarbonTotalInorganic = value
                ' Raised after the field changes.
                Me.OnPropertyChanged("CarbonTotalInorganic")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CarbonTotalInorganic As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property TotalInorganicCarbon in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("TotalInorganicCarbon")>  _
        Public Property TotalInorganicCarbon As System.Nullable(Of Decimal)
            Get
                ' Returns its own field only.
                Return Me._TotalInorganicCarbon
            End Get
            Set
                ' Independent of CarbonTotalInorganic.
                Me._TotalInorganicCarbon = value
                ' The name string orders its words differently from CarbonTotalInorganic's.
                Me.OnPropertyChanged("TotalInorganicCarbon")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for TotalInorganicCarbon.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _TotalInorganicCarbon As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CarbonDissolvedInorganic in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CarbonDissolvedInorganic")>  _
        Public Property CarbonDissolvedInorganic As System.Nullable(Of Decimal)
            Get
                ' Returns CarbonDissolvedInorganic without consulting the "2" variant.
                Return Me._CarbonDissolvedInorganic
            End Get
            Set
                ' Does not copy into CarbonDissolvedInorganic2.
                Me._CarbonDissolvedInorganic = value
                ' Fires once per write.
                Me.OnPropertyChanged("CarbonDissolvedInorganic")
            End Set
        End Property
        ''' <summary>
        ''' Starts as Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CarbonDissolvedInorganic As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CarbonDissolvedInorganic2 in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CarbonDissolvedInorganic2")>  _
        Public Property CarbonDissolvedInorganic2 As System.Nullable(Of Decimal)
            Get
                ' Reads the second dissolved inorganic carbon field.
                Return Me._CarbonDissolvedInorganic2
            End Get
            Set
                ' Independent of CarbonDissolvedInorganic.
                Me._CarbonDissolvedInorganic2 = value
                ' Notifies with the "2" suffix.
                Me.OnPropertyChanged("CarbonDissolvedInorganic2")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for CarbonDissolvedInorganic2.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CarbonDissolvedInorganic2 As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property IronExtractable in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("IronExtractable")>  _
        Public Property IronExtractable As System.Nullable(Of Decimal)
            Get
                ' Returns the extractable iron value.
                Return Me._IronExtractable
            End Get
            Set
                ' No validation is applied.
                Me._IronExtractable = value
                ' Raised after assignment.
                Me.OnPropertyChanged("IronExtractable")
            End Set
        End Property
        ''' <summary>
        ''' Initially Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _IronExtractable As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property CalciumExtractable in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("CalciumExtractable")>  _
        Public Property CalciumExtractable As System.Nullable(Of Decimal)
            Get
                ' Separate from Calcium43Extractable and from the dissolved calcium fields.
                Return Me._CalciumExtractable
            End Get
            Set
                ' Writing here leaves the other calcium members unchanged.
                Me._CalciumExtractable = value
                ' Notifies under "CalciumExtractable".
                Me.OnPropertyChanged("CalciumExtractable")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for CalciumExtractable.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _CalciumExtractable As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property MagnesiumExtractable in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("MagnesiumExtractable")>  _
        Public Property MagnesiumExtractable As System.Nullable(Of Decimal)
            Get
                ' Returns this field only, not Magnesium25Extractable.
                Return Me._MagnesiumExtractable
            End Get
            Set
                ' Independent write.
                Me._MagnesiumExtractable = value
                ' Raised unconditionally.
                Me.OnPropertyChanged("MagnesiumExtractable")
            End Set
        End Property
        ''' <summary>
        ''' Backing field for MagnesiumExtractable.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _MagnesiumExtractable As System.Nullable(Of Decimal)
        
        '''<summary>
        '''There are no comments for Property StationNo in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("StationNo")>  _
        Public Property StationNo As String
            Get
                ' One half of the composite key declared on the class; it returns Nothing if
                ' CreateLakeSample was used and nothing assigned it afterwards.
                Return Me._StationNo
            End Get
            Set
                ' Changing this does not update the Station reference, and setting Station does
                ' not fill this in; the two are stored separately.
                Me._StationNo = value
                ' Notifies under "StationNo" like the measurement setters.
                Me.OnPropertyChanged("StationNo")
            End Set
        End Property
        ''' <summary>
        ''' A String reference field, Nothing until assigned; two samples with equal StationNo and
        ''' SampleDate carry the same key.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _StationNo As String
        
        '''<summary>
        '''There are no comments for Property SampleDate in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("SampleDate")>  _
        Public Property SampleDate As System.DateTimeOffset
            Get
                ' The other key member; as a non-nullable structure it returns its default
                ' MinValue when never assigned.
                Return Me._SampleDate
            End Get
            Set
                ' DateTimeOffset keeps the offset, and its equality compares instants, so two
                ' values for the same moment at different offsets are equal.
                Me._SampleDate = value
                ' Raised here also when CreateLakeSample sets the date.
                Me.OnPropertyChanged("SampleDate")
            End Set
        End Property
        ''' <summary>
        ''' Value-type backing field, never Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _SampleDate As System.DateTimeOffset
        
        '''<summary>
        '''There are no comments for Property Station in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
        Public Property Station As Station
            Get
                ' Returns the related Station object, or Nothing if none was assigned or loaded.
                Return Me._Station
            End Get
            Set
                ' Stores the reference only; StationNo is not derived from it.
                Me._Station = value
                ' Notifies under "Station", so bindings on the navigation member refresh.
                Me.OnPropertyChanged("Station")
            End Set
        End Property
        ''' <summary>
        ''' Reference field holding the related Station entity.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Station As Station
        
        ''' <summary>
        ''' Public event every setter reaches through OnPropertyChanged; implementing the
        ''' INotifyPropertyChanged member lets binding and tracking code subscribe through the
        ''' interface.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<summary>
        '''Raises the PropertyChanged event.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Overridable Sub OnPropertyChanged([property] As String)
            ' In VB, RaiseEvent does nothing when there are no subscribers, so setters are safe to
            ' call on a fresh instance; an override of this method that skips the base call would
            ' silence every property notification.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
        End Sub
    End Class
    
End Namespace
