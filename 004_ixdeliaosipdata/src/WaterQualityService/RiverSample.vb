Namespace WaterQualityService

''' <summary>
''' Maps this class to the service entity type named by OriginalNameAttribute, in the entity set
''' named by EntitySetAttribute. The key is StationNo and SampleDate together. The names in
''' KeyAttribute must match property names in this class character for character, because the client
''' reads the key values from those properties to build the entity's address and to tell tracked
''' entities apart. Two samples from the same station on different dates are separate entities, and
''' so are two from different stations on the same date. Two with both values equal count as one.
''' EntitySetAttribute is what DataServiceCollection uses to pick the set when a new sample is added
''' to a bound collection.
''' </summary>
<Global.Microsoft.OData.Client.KeyAttribute("StationNo", "SampleDate"), _
 Global.Microsoft.OData.Client.EntitySetAttribute("RiverSamples"), _
 Global.Microsoft.OData.Client.OriginalNameAttribute("RiverSample")> _
Public Class RiverSample
    Inherits Microsoft.OData.Client.BaseEntityType
    Implements System.ComponentModel.INotifyPropertyChanged
    ''' <summary>
    ''' The client library materializes samples from service responses through this public
    ''' parameterless constructor, so it has to stay public and take no arguments. It sets nothing
    ''' itself. Every Nullable(Of Decimal) reading starts as Nothing, and StationNo and Station
    ''' start as Nothing too. SampleDate starts as DateTimeOffset.MinValue with a zero offset,
    ''' because a DateTimeOffset cannot be Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Builds a sample with only SampleDate filled in. StationNo, the other half of the key, is
    ''' left as Nothing, so the caller has to assign it before the sample is added to or attached in
    ''' a context. Until then, two samples made here with the same date carry the same incomplete
    ''' key. Every reading starts as Nothing and Station starts empty. The sampleDate argument is
    ''' stored exactly as given, offset included. No conversion to UTC happens here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Public Shared Function CreateRiverSample(ByVal sampleDate As Global.System.DateTimeOffset) As RiverSample
        ' New calls the public parameterless constructor, the same entry point the client uses
        ' when it builds samples from responses. A sample from this factory therefore starts in
        ' the same empty state as a materialized one, and only the assignment on the next line
        ' sets it apart.
        Dim sample As RiverSample = New RiverSample()
        ' This goes through the property rather than the field, so OnPropertyChanged does run. The
        ' object was created one line earlier, though, so no handler can be subscribed yet. The
        ' event reaches nobody, and the only effect is the stored value.
        sample.SampleDate = sampleDate
        ' The new sample is returned without being attached to any context. Nothing in this method
        ' touches a DataServiceContext, so the caller decides whether and where it gets tracked.
        Return sample
    End Function

    ''' <summary>
    ''' Every reading in this class follows this pattern. It is a Nullable(Of Decimal), so Nothing
    ''' (no value supplied) stays distinct from a measured 0. Decimal holds base-10 values exactly:
    ''' 0.1 + 0.2 is exactly 0.3 here, where Double would give 0.30000000000000004. The range is
    ''' about ±7.9 × 10^28 with 28 to 29 significant digits. Arithmetic that goes past it throws
    ''' OverflowException in the caller's code, not in this setter. No member records a unit; each
    ''' reading is a bare number. OriginalNameAttribute carries the name the client uses when
    ''' talking to the service. Renaming the VB property while keeping the attribute string keeps
    ''' the wire mapping. The OnPropertyChanged string would then still name the old property,
    ''' though, so bindings to the new name would stop refreshing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PH_Field")> _
    Public Property PH_Field() As Global.System.Nullable(Of Decimal)
        Get
            ' Returns Nothing when the service sent null, when nothing was ever assigned, or when
            ' a query projection left this member out. Reading .Value on Nothing throws
            ' InvalidOperationException, so callers check HasValue or use GetValueOrDefault first.
            Return Me._PH_Field
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            ' The value is stored exactly as given. No range check is made, so negative numbers,
            ' zero and very large values are all accepted, and any limits on a plausible reading
            ' have to be enforced by the caller.
            Me._PH_Field = value
            ' The backing field is written before this call, so a handler that reads PH_Field back
            ' gets the new value. Swapping the two lines would hand every listener the old value.
            ' The old and new values are never compared, so assigning the same number again, or
            ' Nothing over Nothing, still raises the event. When the sample is tracked through a
            ' DataServiceCollection, the collection listens to this event and marks the entity as
            ' changed. Even a same-value assignment therefore puts the sample into the next
            ' SaveChanges. Every setter in this class uses this same write-then-notify order.
            Me.OnPropertyChanged("PH_Field")
        End Set
    End Property
    ''' <summary>
    ''' Only the PH_Field setter writes this field. Writing the field directly would skip
    ''' OnPropertyChanged, so listeners and DataServiceCollection tracking would both miss the
    ''' change.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _PH_Field As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' PH_Lab is stored independently of PH_Field. Nothing here compares, copies or prefers one
    ''' over the other, so a sample can hold either, both, neither, or two values that disagree.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PH_Lab")> _
    Public Property PH_Lab() As Global.System.Nullable(Of Decimal)
        Get
            ' Reading PH_Lab never consults PH_Field. A caller that wants the lab figure with the
            ' field figure as a fallback can write If(s.PH_Lab, s.PH_Field). That takes PH_Field
            ' only when PH_Lab is Nothing, so a stored lab value of 0 still wins.
            Return Me._PH_Lab
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._PH_Lab = value
            ' The event carries the name PH_Lab alone. A handler that reacts to either pH member
            ' has to test e.PropertyName for both PH_Field and PH_Lab, because a change to one
            ' never produces an event naming the other.
            Me.OnPropertyChanged("PH_Lab")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _PH_Lab As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' SpecificConductance_Field and SpecificConductance_Lab follow the same pattern as the pH
    ''' pair. No member of this class converts between the field and lab figures, averages them, or
    ''' picks one.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SpecificConductance_Field")> _
    Public Property SpecificConductance_Field() As Global.System.Nullable(Of Decimal)
        Get
            ' Lifted subtraction makes a cross-check short to write. s.SpecificConductance_Lab -
            ' s.SpecificConductance_Field gives Nothing when either reading is missing, so one
            ' HasValue test on the difference tells whether both were present. With 512 and 500
            ' stored it yields exactly 12.
            Return Me._SpecificConductance_Field
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SpecificConductance_Field = value
            Me.OnPropertyChanged("SpecificConductance_Field")
        End Set
    End Property
    ''' <summary>
    ''' This is an instance field, not Shared, so every RiverSample carries its own conductance
    ''' value. Assigning it on one sample never changes another sample, even one with the same
    ''' StationNo and SampleDate.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SpecificConductance_Field As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' SpecificConductance_Lab has its own setter, field and wire name. Writing both conductance
    ''' members takes two assignments, which raise two separate PropertyChanged events in the order
    ''' the statements run.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SpecificConductance_Lab")> _
    Public Property SpecificConductance_Lab() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._SpecificConductance_Lab
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SpecificConductance_Lab = value
            ' A handler subscribed to this event runs before the setter returns. Any side effect
            ' it has, such as writing another property, is already visible to the statement that
            ' follows the assignment in the caller.
            Me.OnPropertyChanged("SpecificConductance_Lab")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SpecificConductance_Lab As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' A single reading with no companion member. Like every reading, it is Nothing unless the
    ''' service sent a value or a caller set one.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SecchiDiskTransparency")> _
    Public Property SecchiDiskTransparency() As Global.System.Nullable(Of Decimal)
        Get
            ' OrderBy(Function(s) s.SecchiDiskTransparency) places every sample whose value is
            ' Nothing ahead of all samples that hold a number, negative numbers included. The
            ' default comparer for Nullable(Of Decimal) ranks a missing value below any value.
            Return Me._SecchiDiskTransparency
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SecchiDiskTransparency = value
            ' Listeners get the name SecchiDiskTransparency and nothing else.
            ' PropertyChangedEventArgs carries no old or new value, so a handler that wants the
            ' number reads it back through the getter.
            Me.OnPropertyChanged("SecchiDiskTransparency")
        End Set
    End Property
    ''' <summary>
    ''' Nothing, not 0D, is the default of Nullable(Of Decimal). A sample nobody has touched
    ''' therefore reports HasValue False here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SecchiDiskTransparency As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Aggregates across samples skip missing readings. Average of ChlorophyllAll over the values
    ''' 2, Nothing and 4 is 3, not 2, because Enumerable.Average over Nullable(Of Decimal) ignores
    ''' Nothing entries. It returns Nothing only when every entry is missing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ChlorophyllAll")> _
    Public Property ChlorophyllAll() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._ChlorophyllAll
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ChlorophyllAll = value
            ' If a handler for ChlorophyllAll assigns ChlorophyllAll again, the setter runs again
            ' and raises another event, because it never compares the old and new values. A
            ' handler that reassigns unconditionally therefore recurses until the stack runs out.
            Me.OnPropertyChanged("ChlorophyllAll")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ChlorophyllAll As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' PhosphorusTotal and PhosphorusTotalDissolved are two stored values. The class enforces no
    ''' relation between them, so any combination of numbers is accepted.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PhosphorusTotal")> _
    Public Property PhosphorusTotal() As Global.System.Nullable(Of Decimal)
        Get
            ' A test such as s.PhosphorusTotal > 0.1D yields Nothing, not False, for a missing
            ' reading, and VB's If treats that Nothing as False. Not applied to Nothing is still
            ' Nothing, so both the test and its negation skip such a sample.
            Return Me._PhosphorusTotal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._PhosphorusTotal = value
            Me.OnPropertyChanged("PhosphorusTotal")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _PhosphorusTotal As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Worked case: PhosphorusTotal 0.08 and PhosphorusTotalDissolved 0.10 are both stored without
    ''' complaint. The check dissolved &lt;= total then yields False, and it yields Nothing when
    ''' either member is missing, so any such rule has three outcomes to handle.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PhosphorusTotalDissolved")> _
    Public Property PhosphorusTotalDissolved() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._PhosphorusTotalDissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._PhosphorusTotalDissolved = value
            ' The event is raised after the write. A handler comparing the two phosphorus members
            ' therefore sees the new PhosphorusTotalDissolved beside whatever PhosphorusTotal
            ' holds at that moment.
            Me.OnPropertyChanged("PhosphorusTotalDissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _PhosphorusTotalDissolved As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' AmmoniaDissolved and AmmoniaTotal are independent, with separate wire names. Setting one
    ''' leaves the other untouched.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("AmmoniaDissolved")> _
    Public Property AmmoniaDissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal keeps the scale a value was given. 0.050D and 0.05D compare equal, yet after
            ' 0.050D is assigned this getter returns a value that prints as 0.050, so the trailing
            ' zero reaches any display that uses the default format.
            Return Me._AmmoniaDissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._AmmoniaDissolved = value
            Me.OnPropertyChanged("AmmoniaDissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _AmmoniaDissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("AmmoniaTotal")> _
    Public Property AmmoniaTotal() As Global.System.Nullable(Of Decimal)
        Get
            ' The = operator between AmmoniaTotal and AmmoniaDissolved yields Nothing when either
            ' side is Nothing, even when both are. Nullable.Equals(a, b) returns True for two
            ' missing values, and also for 0.05 against 0.050, since Decimal equality ignores
            ' scale.
            Return Me._AmmoniaTotal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._AmmoniaTotal = value
            Me.OnPropertyChanged("AmmoniaTotal")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _AmmoniaTotal As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The nitrogen members from here down to TotalNitrogen are each stored on their own.
    ''' TotalNitrogen is not computed from the others anywhere in this class. It holds whatever was
    ''' assigned or received, so adding up the other members need not give its value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NitrogenNO3NO2")> _
    Public Property NitrogenNO3NO2() As Global.System.Nullable(Of Decimal)
        Get
            ' Adding nitrogen members with + follows lifted rules, so 0.4 + Nothing is Nothing. An
            ' expression such as s.NitrogenNO3NO2 + s.NitrogenTotalKjeldahl therefore returns
            ' Nothing whenever either member is missing, instead of treating the gap as zero.
            Return Me._NitrogenNO3NO2
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NitrogenNO3NO2 = value
            Me.OnPropertyChanged("NitrogenNO3NO2")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NitrogenNO3NO2 As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' NitrogenDisolvedNO3NO2 is written only by its own setter. Assigning NitrogenNO3NO2 leaves
    ''' this member as it was, and the notification raised here names this member alone.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NitrogenDisolvedNO3NO2")> _
    Public Property NitrogenDisolvedNO3NO2() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._NitrogenDisolvedNO3NO2
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NitrogenDisolvedNO3NO2 = value
            ' The string must match the property name character for character. Otherwise a binding
            ' to NitrogenDisolvedNO3NO2 never hears about the change, and the compiler cannot
            ' catch the mismatch because it is just a string.
            Me.OnPropertyChanged("NitrogenDisolvedNO3NO2")
        End Set
    End Property
    ''' <summary>
    ''' Default Nothing, like every reading field, until the setter above writes a value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NitrogenDisolvedNO3NO2 As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NitrogenDissolvedNitrate")> _
    Public Property NitrogenDissolvedNitrate() As Global.System.Nullable(Of Decimal)
        Get
            ' Enumerable.Max over NitrogenDissolvedNitrate across samples ignores Nothing and
            ' returns Nothing only when no sample has a value. A result of Nothing therefore means
            ' there was no reading at all, never a maximum of zero.
            Return Me._NitrogenDissolvedNitrate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NitrogenDissolvedNitrate = value
            Me.OnPropertyChanged("NitrogenDissolvedNitrate")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NitrogenDissolvedNitrate As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NitrogenNitrate")> _
    Public Property NitrogenNitrate() As Global.System.Nullable(Of Decimal)
        Get
            ' GetValueOrDefault() on a missing NitrogenNitrate returns 0D. Once that result is
            ' stored elsewhere it cannot be told apart from a measured zero. Only HasValue on this
            ' getter's result keeps the two cases apart.
            Return Me._NitrogenNitrate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NitrogenNitrate = value
            Me.OnPropertyChanged("NitrogenNitrate")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NitrogenNitrate As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NitrogenNitrite")> _
    Public Property NitrogenNitrite() As Global.System.Nullable(Of Decimal)
        Get
            ' Only a number fits here. Text like "<0.005" makes Decimal.TryParse return False
            ' because of the leading character, so any qualifier that arrives with a reading has
            ' to be held outside this member if it is to be kept.
            Return Me._NitrogenNitrite
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NitrogenNitrite = value
            Me.OnPropertyChanged("NitrogenNitrite")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NitrogenNitrite As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NitrogenDissolvedNitrite")> _
    Public Property NitrogenDissolvedNitrite() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Parse("1E-3") throws FormatException under the default number style, which
            ' does not allow an exponent. Parsing with NumberStyles.Float gives 0.001, so code
            ' that feeds this setter from text has to choose the style that matches its input.
            Return Me._NitrogenDissolvedNitrite
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NitrogenDissolvedNitrite = value
            Me.OnPropertyChanged("NitrogenDissolvedNitrite")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NitrogenDissolvedNitrite As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NitrogenTotalKjeldahl")> _
    Public Property NitrogenTotalKjeldahl() As Global.System.Nullable(Of Decimal)
        Get
            ' Sum over Nullable(Of Decimal) skips Nothing, and it returns 0 rather than Nothing
            ' when every value is missing. Summing NitrogenTotalKjeldahl over samples holding 0.4,
            ' Nothing and 0.6 gives 1.0.
            Return Me._NitrogenTotalKjeldahl
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NitrogenTotalKjeldahl = value
            Me.OnPropertyChanged("NitrogenTotalKjeldahl")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NitrogenTotalKjeldahl As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("TotalNitrogen")> _
    Public Property TotalNitrogen() As Global.System.Nullable(Of Decimal)
        Get
            ' With NitrogenTotalKjeldahl at 0.4 and NitrogenNO3NO2 at 0.1, this getter may still
            ' return 0.6, or Nothing, because it returns only what was stored here. A consumer
            ' that wants the sum has to compute 0.4 + 0.1 = 0.5 itself.
            Return Me._TotalNitrogen
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._TotalNitrogen = value
            Me.OnPropertyChanged("TotalNitrogen")
        End Set
    End Property
    ''' <summary>
    ''' Holds the stored total only. No other setter writes it, so changing any nitrogen member
    ''' leaves TotalNitrogen unchanged and raises no event for it.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _TotalNitrogen As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' TotalDissolvedSolids, ResidueFilterable and ResidueNonFilterable are three independent
    ''' values. No member derives one from the others, so all three must come from the service or
    ''' the caller.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("TotalDissolvedSolids")> _
    Public Property TotalDissolvedSolids() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal multiplication adds the scales of its operands. Scaling 0.250D by 1000 gives
            ' 250.000, which prints with three trailing zeros. Decimal.Round(x, 0) brings it back
            ' to 250.
            Return Me._TotalDissolvedSolids
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._TotalDissolvedSolids = value
            Me.OnPropertyChanged("TotalDissolvedSolids")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _TotalDissolvedSolids As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ResidueFilterable")> _
    Public Property ResidueFilterable() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Round(x, 2) rounds halves to the even digit, so 12.125 becomes 12.12 and
            ' 12.135 becomes 12.14. Code that must round halves upward has to pass
            ' MidpointRounding.AwayFromZero, which turns 12.125 into 12.13.
            Return Me._ResidueFilterable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ResidueFilterable = value
            Me.OnPropertyChanged("ResidueFilterable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ResidueFilterable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ResidueNonFilterable")> _
    Public Property ResidueNonFilterable() As Global.System.Nullable(Of Decimal)
        Get
            ' Formatting rounds halves away from zero, unlike Math.Round. With 12.125 stored,
            ' ToString("F2") prints 12.13 while Math.Round(value, 2) returns 12.12, so a report
            ' and a calculation built on this same value can differ in the last digit.
            Return Me._ResidueNonFilterable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ResidueNonFilterable = value
            Me.OnPropertyChanged("ResidueNonFilterable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ResidueNonFilterable As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' AlkalinityTotalCaCO3 and AlkalinityPhenoLphthalein are stored separately and never checked
    ''' against each other.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("AlkalinityTotalCaCO3")> _
    Public Property AlkalinityTotalCaCO3() As Global.System.Nullable(Of Decimal)
        Get
            ' ToString on a missing value returns an empty string instead of throwing.
            ' s.AlkalinityTotalCaCO3.ToString() therefore writes a blank for Nothing and "0" only
            ' for a stored zero.
            Return Me._AlkalinityTotalCaCO3
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._AlkalinityTotalCaCO3 = value
            Me.OnPropertyChanged("AlkalinityTotalCaCO3")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _AlkalinityTotalCaCO3 As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("AlkalinityPhenoLphthalein")> _
    Public Property AlkalinityPhenoLphthalein() As Global.System.Nullable(Of Decimal)
        Get
            ' String interpolation handles Nothing the same way.
            ' $"{s.AlkalinityPhenoLphthalein:F1}" gives an empty string for a missing value and
            ' "0.0" for a stored zero.
            Return Me._AlkalinityPhenoLphthalein
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._AlkalinityPhenoLphthalein = value
            Me.OnPropertyChanged("AlkalinityPhenoLphthalein")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _AlkalinityPhenoLphthalein As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Each of the single-valued readings from here to CarbonDissolvedOrganic has its own backing
    ''' field and its own notification. A change to one raises PropertyChanged for that name only.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ChlorideDissolved")> _
    Public Property ChlorideDissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Nullable(Of Decimal) is a value type, so the caller receives a copy. Adding 1 to a
            ' local copied from ChlorideDissolved changes only that local, and the sample and its
            ' listeners learn nothing until the result is assigned back through the setter.
            Return Me._ChlorideDissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ChlorideDissolved = value
            Me.OnPropertyChanged("ChlorideDissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ChlorideDissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SulphateDissolved")> _
    Public Property SulphateDissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' A ratio such as s.SulphateDissolved / s.ChlorideDissolved keeps 28 decimal places,
            ' so 1 and 3 give 0.3333333333333333333333333333. If either member is Nothing, the
            ' lifted division yields Nothing. A stored 0 as the divisor throws
            ' DivideByZeroException.
            Return Me._SulphateDissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SulphateDissolved = value
            Me.OnPropertyChanged("SulphateDissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SulphateDissolved As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' CalciumDissolvedFiltered and CalciumDissolved map to two different names on the service. A
    ''' sample can carry either, both or neither, and nothing here falls back from one to the other.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CalciumDissolvedFiltered")> _
    Public Property CalciumDissolvedFiltered() As Global.System.Nullable(Of Decimal)
        Get
            ' One figure can be taken from the two calcium members with
            ' If(s.CalciumDissolvedFiltered, s.CalciumDissolved). That falls back only when the
            ' filtered member is Nothing, so a filtered 0 is kept over any unfiltered value.
            Return Me._CalciumDissolvedFiltered
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CalciumDissolvedFiltered = value
            Me.OnPropertyChanged("CalciumDissolvedFiltered")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CalciumDissolvedFiltered As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CalciumDissolved")> _
    Public Property CalciumDissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' When this member appears in a LINQ query against the service context, the client
            ' writes the condition into the request using the OriginalNameAttribute text. The
            ' filter therefore reaches the service under CalciumDissolved.
            Return Me._CalciumDissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CalciumDissolved = value
            Me.OnPropertyChanged("CalciumDissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CalciumDissolved As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' MagnesiumDissolvedFiltered, SodiumDissolvedFiltered and PotassiumDissolvedFiltered are
    ''' separate readings. No member here relates them to the calcium pair above or to HardnessTotal
    ''' further down.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("MagnesiumDissolvedFiltered")> _
    Public Property MagnesiumDissolvedFiltered() As Global.System.Nullable(Of Decimal)
        Get
            ' Count(Function(s) s.MagnesiumDissolvedFiltered.HasValue) counts samples that have a
            ' reading, measured zeros included, while Count() counts every sample. The gap between
            ' the two is the number of samples where this member is Nothing.
            Return Me._MagnesiumDissolvedFiltered
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._MagnesiumDissolvedFiltered = value
            Me.OnPropertyChanged("MagnesiumDissolvedFiltered")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _MagnesiumDissolvedFiltered As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SodiumDissolvedFiltered")> _
    Public Property SodiumDissolvedFiltered() As Global.System.Nullable(Of Decimal)
        Get
            ' Assigning from a Double needs CDec, which keeps at most 15 significant digits.
            ' CDec(1 / 3) stores 0.333333333333333, and CDec(0.1) stores 0.1 exactly rather than
            ' the binary approximation the Double held.
            Return Me._SodiumDissolvedFiltered
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SodiumDissolvedFiltered = value
            Me.OnPropertyChanged("SodiumDissolvedFiltered")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SodiumDissolvedFiltered As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PotassiumDissolvedFiltered")> _
    Public Property PotassiumDissolvedFiltered() As Global.System.Nullable(Of Decimal)
        Get
            ' Double.NaN and the infinities have no Decimal form. CDec(Double.NaN) throws
            ' OverflowException before this setter is reached, so code converting Doubles into
            ' this member has to decide for itself what a NaN becomes.
            Return Me._PotassiumDissolvedFiltered
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._PotassiumDissolvedFiltered = value
            Me.OnPropertyChanged("PotassiumDissolvedFiltered")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _PotassiumDissolvedFiltered As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("FluorideDissolved")> _
    Public Property FluorideDissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' The smallest positive Decimal is 10^-28. CDec(1E-30) gives 0, so a Double far below
            ' that range arrives here as a stored zero, which HasValue reports as a real value.
            Return Me._FluorideDissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._FluorideDissolved = value
            Me.OnPropertyChanged("FluorideDissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _FluorideDissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CarbonDissolvedOrganic")> _
    Public Property CarbonDissolvedOrganic() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Parse follows the current culture. Where the decimal separator is a comma,
            ' "4.25" parses as 425 because the dot is read as a group separator, so text written
            ' with a dot has to be parsed with CultureInfo.InvariantCulture before it is assigned
            ' here.
            Return Me._CarbonDissolvedOrganic
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CarbonDissolvedOrganic = value
            Me.OnPropertyChanged("CarbonDissolvedOrganic")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CarbonDissolvedOrganic As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Aluminum27Dissolved, AluminumDissolvedUgL and AluminumDissolvedMgL are three stored values.
    ''' The UgL and MgL members are not kept in step by any code here. Updating one leaves the other
    ''' with its old value, so the pair can disagree or one can be Nothing while the other is set.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Aluminum27Dissolved")> _
    Public Property Aluminum27Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Reading Aluminum27Dissolved never looks at AluminumDissolvedUgL or
            ' AluminumDissolvedMgL. Code that wants whichever aluminum figure is present has to
            ' test each member's HasValue in the order it prefers.
            Return Me._Aluminum27Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Aluminum27Dissolved = value
            Me.OnPropertyChanged("Aluminum27Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Aluminum27Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("AluminumDissolvedUgL")> _
    Public Property AluminumDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Equal Decimals share a hash code whatever their scale. GroupBy or Distinct over
            ' AluminumDissolvedUgL therefore puts 5 and 5.0 in one group and gathers every Nothing
            ' into a group of its own.
            Return Me._AluminumDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._AluminumDissolvedUgL = value
            Me.OnPropertyChanged("AluminumDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _AluminumDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("AluminumDissolvedMgL")> _
    Public Property AluminumDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Nullable.Compare(a, b) returns a sign for every pair and ranks Nothing below any
            ' value. Comparing two aluminum members with it never yields the Nothing that the
            ' lifted < and > produce.
            Return Me._AluminumDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._AluminumDissolvedMgL = value
            Me.OnPropertyChanged("AluminumDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _AluminumDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The arsenic members here run to Arsenic75Dissolved. More arsenic members, ArsenicTotalUgL to
    ''' ArsenicExtractableMgL, sit further down the class. Declaration order does not matter to the
    ''' client, which maps each member by its OriginalName string.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ArsenicTotal")> _
    Public Property ArsenicTotal() As Global.System.Nullable(Of Decimal)
        Get
            ' The getter has no side effects. It raises no event and marks nothing as changed, so
            ' reading ArsenicTotal any number of times leaves DataServiceCollection tracking
            ' exactly as it was.
            Return Me._ArsenicTotal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ArsenicTotal = value
            Me.OnPropertyChanged("ArsenicTotal")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ArsenicTotal As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ArsenicTotalRecoverable")> _
    Public Property ArsenicTotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Truncate drops the fraction toward zero, so 2.9 gives 2 and -2.9 gives -2,
            ' while Math.Floor gives -3 for the latter. This member accepts negative values, so
            ' the choice between the two changes results.
            Return Me._ArsenicTotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ArsenicTotalRecoverable = value
            Me.OnPropertyChanged("ArsenicTotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ArsenicTotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Arsenic75Extractable")> _
    Public Property Arsenic75Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' The getter only returns the field, so a LINQ to Objects query that reads
            ' Arsenic75Extractable sees the current value each time it is enumerated. Enumerating
            ' again after a setter call picks up the new number.
            Return Me._Arsenic75Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Arsenic75Extractable = value
            Me.OnPropertyChanged("Arsenic75Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Arsenic75Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ArsenicDissolved")> _
    Public Property ArsenicDissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Assigning Nothing clears the reading. HasValue turns False and PropertyChanged still
            ' fires with the name ArsenicDissolved, so listeners hear about the removal like any
            ' other change.
            Return Me._ArsenicDissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ArsenicDissolved = value
            Me.OnPropertyChanged("ArsenicDissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ArsenicDissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Arsenic75Dissolved")> _
    Public Property Arsenic75Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' VB also allows Is Nothing on a Nullable. s.Arsenic75Dissolved Is Nothing is True for
            ' a missing reading and False for a stored 0, which is the same test as Not HasValue.
            Return Me._Arsenic75Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Arsenic75Dissolved = value
            Me.OnPropertyChanged("Arsenic75Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Arsenic75Dissolved As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' SilicaDisolved, SilicaReactive and SilicaReactiveFiltered are stored independently. Each
    ''' keeps the exact text of its wire name in both attribute and notification.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilicaDisolved")> _
    Public Property SilicaDisolved() As Global.System.Nullable(Of Decimal)
        Get
            ' The getter returns _SilicaDisolved as stored. The property, field, attribute and
            ' notification all use the spelling SilicaDisolved, and binding paths or
            ' e.PropertyName checks that refer to this member have to use that exact text too.
            Return Me._SilicaDisolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilicaDisolved = value
            Me.OnPropertyChanged("SilicaDisolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilicaDisolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilicaReactive")> _
    Public Property SilicaReactive() As Global.System.Nullable(Of Decimal)
        Get
            ' SilicaReactive and SilicaReactiveFiltered are updated by separate setters, so
            ' changing both raises two events. A listener running after the first one sees the new
            ' SilicaReactive beside the old SilicaReactiveFiltered.
            Return Me._SilicaReactive
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilicaReactive = value
            Me.OnPropertyChanged("SilicaReactive")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilicaReactive As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilicaReactiveFiltered")> _
    Public Property SilicaReactiveFiltered() As Global.System.Nullable(Of Decimal)
        Get
            ' Differences keep the larger scale. SilicaReactive 1.20 minus SilicaReactiveFiltered
            ' 1.2 gives 0.00, which equals 0 but prints as 0.00.
            Return Me._SilicaReactiveFiltered
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilicaReactiveFiltered = value
            Me.OnPropertyChanged("SilicaReactiveFiltered")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilicaReactiveFiltered As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Temperature is a bare Decimal like every other reading. Nothing in the class records a
    ''' scale, so a consumer has to take the unit from the service, not from this type.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Temperature")> _
    Public Property Temperature() As Global.System.Nullable(Of Decimal)
        Get
            ' Negative values come back with their sign, so -0.5 is returned as -0.5. Lifted
            ' negation keeps a gap as a gap: -s.Temperature is Nothing when Temperature is
            ' Nothing, not 0.
            Return Me._Temperature
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Temperature = value
            Me.OnPropertyChanged("Temperature")
        End Set
    End Property
    ''' <summary>
    ''' Nothing until set, which keeps a sample with no temperature distinct from one that stores 0.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Temperature As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' OxgenDissolvedFieldMeter and OxgenDissolvedWinkler are separate members. No code here
    ''' compares or reconciles them.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("OxgenDissolvedFieldMeter")> _
    Public Property OxgenDissolvedFieldMeter() As Global.System.Nullable(Of Decimal)
        Get
            ' A relative difference between the oxygen members, (winkler - meter) / meter, gives
            ' exactly 0.05 with 8.4 and 8.0. A stored meter value of 0 makes the division throw
            ' DivideByZeroException, and a missing one makes the result Nothing.
            Return Me._OxgenDissolvedFieldMeter
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._OxgenDissolvedFieldMeter = value
            Me.OnPropertyChanged("OxgenDissolvedFieldMeter")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _OxgenDissolvedFieldMeter As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("OxgenDissolvedWinkler")> _
    Public Property OxgenDissolvedWinkler() As Global.System.Nullable(Of Decimal)
        Get
            ' A view bound to OxgenDissolvedWinkler refreshes only when this setter raises its
            ' name. Changes to OxgenDissolvedFieldMeter raise a different name and do not touch
            ' this binding.
            Return Me._OxgenDissolvedWinkler
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._OxgenDissolvedWinkler = value
            Me.OnPropertyChanged("OxgenDissolvedWinkler")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _OxgenDissolvedWinkler As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Turbidity and ColourTrue each stand alone, with no derived or companion member in this
    ''' class.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Turbidity")> _
    Public Property Turbidity() As Global.System.Nullable(Of Decimal)
        Get
            ' Math.Floor(2.99D) gives 2 and Math.Ceiling(2.01D) gives 3, both as Decimal, so
            ' turbidity can be put into whole-number classes without leaving the Decimal type.
            ' Both need .Value, so a missing reading has to be filtered out first.
            Return Me._Turbidity
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Turbidity = value
            Me.OnPropertyChanged("Turbidity")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Turbidity As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ColourTrue")> _
    Public Property ColourTrue() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal equality ignores scale, so s.ColourTrue = 5D is True for a stored 5.0. The
            ' lifted = still yields Nothing, not False, when ColourTrue is missing.
            Return Me._ColourTrue
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ColourTrue = value
            Me.OnPropertyChanged("ColourTrue")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ColourTrue As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' ColiformsFecal and EscherichiaColi are held as Decimal rather than an integer type, so a
    ''' fractional value from the service is kept as sent, not rounded.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ColiformsFecal")> _
    Public Property ColiformsFecal() As Global.System.Nullable(Of Decimal)
        Get
            ' CInt on a Decimal rounds halves to even, so CInt(12.5D) gives 12 and CInt(13.5D)
            ' gives 14. Code that treats ColiformsFecal as a whole count and wants another rule
            ' has to pick its rounding explicitly.
            Return Me._ColiformsFecal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ColiformsFecal = value
            Me.OnPropertyChanged("ColiformsFecal")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ColiformsFecal As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("EscherichiaColi")> _
    Public Property EscherichiaColi() As Global.System.Nullable(Of Decimal)
        Get
            ' CLng throws OverflowException for values above Long.MaxValue, about 9.2 × 10^18,
            ' although this member can hold far larger numbers. Converting EscherichiaColi to an
            ' integer type needs a range check for that reason.
            Return Me._EscherichiaColi
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._EscherichiaColi = value
            Me.OnPropertyChanged("EscherichiaColi")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _EscherichiaColi As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The silver members run from Silver107TotalRecoverable to SilverDissolvedMgL. Every UgL and
    ''' MgL pair is two independent fields. Setting SilverTotalUgL does not change SilverTotalMgL,
    ''' and the same goes for the extractable and dissolved pairs.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Silver107TotalRecoverable")> _
    Public Property Silver107TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' PropertyInfo.GetValue on Silver107TotalRecoverable returns either a boxed Decimal or
            ' Nothing, never a boxed Nullable, because boxing a Nullable with no value gives
            ' Nothing. Reflection-driven export code therefore sees a missing reading as a null
            ' object.
            Return Me._Silver107TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Silver107TotalRecoverable = value
            Me.OnPropertyChanged("Silver107TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Silver107TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilverTotalUgL")> _
    Public Property SilverTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' s.SilverTotalUgL += 1D runs this getter and then the setter. With 2 stored it stores
            ' 3 and raises the event. With Nothing stored the sum is Nothing, which is written
            ' back and still raises the event.
            Return Me._SilverTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilverTotalUgL = value
            Me.OnPropertyChanged("SilverTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilverTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilverTotalMgL")> _
    Public Property SilverTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A pair such as SilverTotalUgL 2 with SilverTotalMgL Nothing is a state the class
            ' keeps indefinitely, since only this member's setter ever writes _SilverTotalMgL.
            Return Me._SilverTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilverTotalMgL = value
            Me.OnPropertyChanged("SilverTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilverTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Silver107Extractable")> _
    Public Property Silver107Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Passing s.Silver107Extractable to a ByRef parameter makes VB copy the value into a
            ' temporary and assign it back after the call. The setter therefore runs and raises
            ' PropertyChanged even if the called method changed nothing.
            Return Me._Silver107Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Silver107Extractable = value
            Me.OnPropertyChanged("Silver107Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Silver107Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilverExtractableUgL")> _
    Public Property SilverExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A comparison with a literal that lacks the D suffix, such as s.SilverExtractableUgL
            ' > 1.5, widens the Decimal to Double and compares in binary floating point. Writing
            ' 1.5D keeps the comparison exact in Decimal.
            Return Me._SilverExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilverExtractableUgL = value
            Me.OnPropertyChanged("SilverExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilverExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilverExractableMgL")> _
    Public Property SilverExractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A HasValue check on SilverExractableMgL says nothing about SilverExtractableUgL.
            ' Each extractable silver member has to be checked on its own before its .Value is
            ' read.
            Return Me._SilverExractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilverExractableMgL = value
            ' This string must equal the property name exactly, because listeners match on it. If
            ' the property is renamed, this string, the attribute and any binding paths all need
            ' the same change.
            Me.OnPropertyChanged("SilverExractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilverExractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Silver107Dissolved")> _
    Public Property Silver107Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' ToString("N2") adds group separators, so 1234.5 prints as 1,234.50 under the
            ' invariant culture. Under other cultures the separators change, which matters if the
            ' text is parsed again later.
            Return Me._Silver107Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Silver107Dissolved = value
            Me.OnPropertyChanged("Silver107Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Silver107Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilverDissolvedUgL")> _
    Public Property SilverDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' CStr(s.SilverDissolvedUgL.Value) formats with the current culture, so 1.5 becomes
            ' "1,5" where the comma is the decimal separator.
            ' ToString(CultureInfo.InvariantCulture) gives "1.5" whatever the thread culture.
            Return Me._SilverDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilverDissolvedUgL = value
            Me.OnPropertyChanged("SilverDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilverDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SilverDissolvedMgL")> _
    Public Property SilverDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.TryParse sets its output to 0 when it returns False. Assigning that output
            ' here without checking the return value stores 0 with HasValue True, not Nothing, for
            ' text that never held a number.
            Return Me._SilverDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SilverDissolvedMgL = value
            Me.OnPropertyChanged("SilverDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SilverDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The cadmium members run from Cadmium114TotalRecoverable to CadmiumDissolvedMgL. The numbered
    ''' members and the UgL and MgL members are all stored separately. No member here fills one from
    ''' another, so a consumer wanting one cadmium figure per sample has to choose which member to
    ''' read.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Cadmium114TotalRecoverable")> _
    Public Property Cadmium114TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' s.Cadmium114TotalRecoverable.HasValue AndAlso s.Cadmium114TotalRecoverable.Value >
            ' 1D is a guarded test. AndAlso stops at the first False, so .Value is never read from
            ' a missing reading.
            Return Me._Cadmium114TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Cadmium114TotalRecoverable = value
            Me.OnPropertyChanged("Cadmium114TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Cadmium114TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CadmiumTotalUgL")> _
    Public Property CadmiumTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Handlers receive the sample itself as sender, so DirectCast(sender,
            ' RiverSample).CadmiumTotalUgL reads the value this setter has just stored. One
            ' handler can serve many samples that way.
            Return Me._CadmiumTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CadmiumTotalUgL = value
            Me.OnPropertyChanged("CadmiumTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CadmiumTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CadmiumTotalMgL")> _
    Public Property CadmiumTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Math.Max has no Nullable overload. Taking the larger CadmiumTotalMgL of two samples
            ' with Math.Max(a.CadmiumTotalMgL.Value, b.CadmiumTotalMgL.Value) needs both HasValue
            ' checks first.
            Return Me._CadmiumTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CadmiumTotalMgL = value
            Me.OnPropertyChanged("CadmiumTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CadmiumTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Cadmium114Extractable")> _
    Public Property Cadmium114Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Mod on Decimal keeps the sign of the left operand, so 7.5D Mod 2D is 1.5 and -7.5D
            ' Mod 2D is -1.5. Any binning built on this member's value has to allow for negatives,
            ' since the setter accepts them.
            Return Me._Cadmium114Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Cadmium114Extractable = value
            Me.OnPropertyChanged("Cadmium114Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Cadmium114Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CadmiumExtractableUgL")> _
    Public Property CadmiumExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Round with no digit count rounds halves to even, so 2.5 gives 2 and 3.5
            ' gives 4. Whole-number displays of CadmiumExtractableUgL follow that rule unless a
            ' MidpointRounding is given.
            Return Me._CadmiumExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CadmiumExtractableUgL = value
            Me.OnPropertyChanged("CadmiumExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CadmiumExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CadmiumExtractableMgL")> _
    Public Property CadmiumExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' ToString("0.####") drops trailing zeros, so a stored 0.0500 prints as 0.05. It also
            ' rounds beyond four places, so 0.00005 prints as 0.0001.
            Return Me._CadmiumExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CadmiumExtractableMgL = value
            Me.OnPropertyChanged("CadmiumExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CadmiumExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Cadmium111Dissolved")> _
    Public Property Cadmium111Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' CDbl converts to the nearest Double, so CDbl(0.1D) holds a binary approximation
            ' slightly above 0.1. Arithmetic on the Decimal from this getter stays exact, while
            ' arithmetic after CDbl does not.
            Return Me._Cadmium111Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Cadmium111Dissolved = value
            Me.OnPropertyChanged("Cadmium111Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Cadmium111Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Cadmium114Dissolved")> _
    Public Property Cadmium114Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' A handler added after values were assigned hears nothing about them. Code that
            ' attaches late has to read Cadmium114Dissolved once itself to learn the current
            ' value.
            Return Me._Cadmium114Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Cadmium114Dissolved = value
            Me.OnPropertyChanged("Cadmium114Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Cadmium114Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CadmiumDissolvedUgL")> _
    Public Property CadmiumDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A single handler often branches on e.PropertyName with Select Case. A Case for
            ' "CadmiumDissolvedUgL" matches only this member, since each setter passes its own
            ' name and no other string.
            Return Me._CadmiumDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CadmiumDissolvedUgL = value
            Me.OnPropertyChanged("CadmiumDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CadmiumDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CadmiumDissolvedMgL")> _
    Public Property CadmiumDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Inside a With s block, .CadmiumDissolvedUgL = 4D followed by .CadmiumDissolvedMgL =
            ' 5D runs two setters and raises two events in that order, one per assignment.
            Return Me._CadmiumDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CadmiumDissolvedMgL = value
            Me.OnPropertyChanged("CadmiumDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CadmiumDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The cobalt members run from Cobalt59TotalRecoverable to CobaltDissolvedMgL and follow the
    ''' same rule as cadmium: every value is stored and notified on its own.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Cobalt59TotalRecoverable")> _
    Public Property Cobalt59TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Parse("-0.5") gives -0.5, and the setter stores it unchanged, so a negative
            ' cobalt value is held like any other number.
            Return Me._Cobalt59TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Cobalt59TotalRecoverable = value
            Me.OnPropertyChanged("Cobalt59TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Cobalt59TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CobaltTotalUgL")> _
    Public Property CobaltTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Under the invariant culture, Decimal.Parse("1,234.5") gives 1234.5 because the
            ' default number style allows group separators. A stray comma in input text is
            ' therefore absorbed silently rather than rejected.
            Return Me._CobaltTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CobaltTotalUgL = value
            Me.OnPropertyChanged("CobaltTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CobaltTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CobaltTotalMgL")> _
    Public Property CobaltTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Parse(Nothing) throws ArgumentNullException. If CobaltTotalMgL is to stay
            ' empty instead of the call failing, a missing text field has to be mapped to Nothing
            ' before parsing.
            Return Me._CobaltTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CobaltTotalMgL = value
            Me.OnPropertyChanged("CobaltTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CobaltTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Cobalt59Extractable")> _
    Public Property Cobalt59Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' ToString("E2") prints 1234.5 as 1.23E+003, a form Decimal.Parse rejects unless
            ' NumberStyles.Float is passed. Text written that way cannot be fed back into this
            ' setter with default parsing.
            Return Me._Cobalt59Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Cobalt59Extractable = value
            Me.OnPropertyChanged("Cobalt59Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Cobalt59Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CobaltExtractableUgL")> _
    Public Property CobaltExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal products are exact within 28 places, so 0.1D * 0.1D is exactly 0.01.
            ' Calculations on CobaltExtractableUgL that multiply by small factors keep every digit
            ' until the scale would exceed 28.
            Return Me._CobaltExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CobaltExtractableUgL = value
            Me.OnPropertyChanged("CobaltExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CobaltExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CobaltExtractableMgL")> _
    Public Property CobaltExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' An Integer widens to Decimal without loss, so s.CobaltExtractableMgL = 5 stores
            ' exactly 5 with scale 0, which prints as 5 rather than 5.0.
            Return Me._CobaltExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CobaltExtractableMgL = value
            Me.OnPropertyChanged("CobaltExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CobaltExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Cobalt59Dissovled")> _
    Public Property Cobalt59Dissovled() As Global.System.Nullable(Of Decimal)
        Get
            ' The value is read straight from _Cobalt59Dissovled, with no check of the
            ' neighbouring cobalt members. A sample can carry this dissolved figure while
            ' CobaltDissolvedUgL and CobaltDissolvedMgL stay Nothing.
            Return Me._Cobalt59Dissovled
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Cobalt59Dissovled = value
            ' The notification name is the same literal text as the property and the
            ' OriginalNameAttribute. All three have to change together, or listeners bound to
            ' Cobalt59Dissovled stop refreshing.
            Me.OnPropertyChanged("Cobalt59Dissovled")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Cobalt59Dissovled As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CobaltDissolvedUgL")> _
    Public Property CobaltDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Round(0.5D, MidpointRounding.AwayFromZero) gives 1 while the default gives
            ' 0. Whole-number rounding of CobaltDissolvedUgL therefore depends on which overload
            ' the caller picks.
            Return Me._CobaltDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CobaltDissolvedUgL = value
            Me.OnPropertyChanged("CobaltDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CobaltDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CobaltDissolvedMgL")> _
    Public Property CobaltDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Where(Function(s) s.CobaltDissolvedMgL.HasValue).Select(Function(s)
            ' s.CobaltDissolvedMgL.Value) turns the member into a plain Decimal sequence. After
            ' that, Sum and Average no longer need to skip anything.
            Return Me._CobaltDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CobaltDissolvedMgL = value
            Me.OnPropertyChanged("CobaltDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CobaltDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The copper members run from Copper63TotalRecoverable to CopperDissolvedMgL. Copper63 and
    ''' Copper65 are separate members with no code combining them, so filling one never fills the
    ''' other or the UgL and MgL members.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Copper63TotalRecoverable")> _
    Public Property Copper63TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Copper63TotalRecoverable raises its own name only. A handler that watches
            ' Copper65TotalRecoverable misses changes here, so code tracking both copper members
            ' has to listen for both names.
            Return Me._Copper63TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Copper63TotalRecoverable = value
            Me.OnPropertyChanged("Copper63TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Copper63TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Copper65TotalRecoverable")> _
    Public Property Copper65TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Filling Copper63TotalRecoverable and Copper65TotalRecoverable from one source takes
            ' two assignments and two events. Until the second runs, a listener sees one new value
            ' beside one old or missing value.
            Return Me._Copper65TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Copper65TotalRecoverable = value
            Me.OnPropertyChanged("Copper65TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Copper65TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CopperTotalUgL")> _
    Public Property CopperTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' String.Format("{0:F2}", s.CopperTotalUgL) writes an empty string for a missing
            ' value, because a null argument formats as empty. A stored 3 prints as 3.00.
            Return Me._CopperTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CopperTotalUgL = value
            Me.OnPropertyChanged("CopperTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CopperTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CopperTotalMgL")> _
    Public Property CopperTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Math.Sign(s.CopperTotalMgL.Value) returns -1, 0 or 1. It needs .Value, so a missing
            ' reading must be excluded first, and a stored 0 gives 0 rather than being treated as
            ' absent.
            Return Me._CopperTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CopperTotalMgL = value
            Me.OnPropertyChanged("CopperTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CopperTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Copper65Extractable")> _
    Public Property Copper65Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Zero and Nothing are different states of this member. Assigning Decimal.Zero
            ' makes HasValue True with value 0, while assigning Nothing makes HasValue False, and
            ' both assignments raise the same event name.
            Return Me._Copper65Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Copper65Extractable = value
            Me.OnPropertyChanged("Copper65Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Copper65Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Copper63Extractable")> _
    Public Property Copper63Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' GetValueOrDefault(-1D) returns -1 for a missing Copper63Extractable and the stored
            ' value otherwise. That includes a stored -1, since the setter accepts negatives.
            Return Me._Copper63Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Copper63Extractable = value
            Me.OnPropertyChanged("Copper63Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Copper63Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CopperExtractableUgL")> _
    Public Property CopperExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Reflection reports the type of this member as Nullable(Of Decimal), not Decimal, so
            ' code that inspects property types can see that CopperExtractableUgL may hold no
            ' value.
            Return Me._CopperExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CopperExtractableUgL = value
            Me.OnPropertyChanged("CopperExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CopperExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CopperExtractableMgL")> _
    Public Property CopperExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Division gives an exact result when one exists, so 10D / 4D is 2.5. Ratios built on
            ' CopperExtractableMgL stay in base 10, and only non-terminating results such as one
            ' third are cut at 28 places.
            Return Me._CopperExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CopperExtractableMgL = value
            Me.OnPropertyChanged("CopperExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CopperExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Copper65Dissolved")> _
    Public Property Copper65Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Min over Copper65Dissolved skips Nothing too. The smallest value found is the
            ' smallest stored number, and a stored 0 or a negative value can be that minimum.
            Return Me._Copper65Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Copper65Dissolved = value
            Me.OnPropertyChanged("Copper65Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Copper65Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Copper63Dissolved")> _
    Public Property Copper63Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' RemoveHandler detaches a listener, after which changes to Copper63Dissolved reach
            ' only the remaining handlers. A handler removed while the event is being raised may
            ' still receive that one call, because the raise uses the handler list taken at its
            ' start.
            Return Me._Copper63Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Copper63Dissolved = value
            Me.OnPropertyChanged("Copper63Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Copper63Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CopperDissolvedUgL")> _
    Public Property CopperDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Statements after s.CopperDissolvedUgL = x run only once every handler has returned.
            ' A handler that takes a long time delays the caller of this setter by the same
            ' amount.
            Return Me._CopperDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CopperDissolvedUgL = value
            Me.OnPropertyChanged("CopperDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CopperDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CopperDissolvedMgL")> _
    Public Property CopperDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' ToString("F0") prints 2.5 as 3 while Decimal.Round(2.5D) returns 2. Whole-number
            ' text and whole-number values derived from CopperDissolvedMgL can therefore disagree
            ' by one.
            Return Me._CopperDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CopperDissolvedMgL = value
            Me.OnPropertyChanged("CopperDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CopperDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The lead members run from Lead206TotalRecoverable to LeadDissolvedMgL. The three numbered
    ''' members in each group are independent of each other and of the UgL and MgL members, and no
    ''' total is computed from them here.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead206TotalRecoverable")> _
    Public Property Lead206TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Lead206TotalRecoverable, Lead207TotalRecoverable and Lead208TotalRecocerable are
            ' read separately. With 1, 2 and Nothing stored, adding the three with + gives
            ' Nothing, while Sum over an array of the three skips the gap and gives 3.
            Return Me._Lead206TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead206TotalRecoverable = value
            Me.OnPropertyChanged("Lead206TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead206TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead207TotalRecoverable")> _
    Public Property Lead207TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Percent change between two samples, (newer - older) / older * 100, gives 25.00 with
            ' 2 and 2.5, which equals 25. An older value of 0 makes it throw
            ' DivideByZeroException.
            Return Me._Lead207TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead207TotalRecoverable = value
            Me.OnPropertyChanged("Lead207TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead207TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead208TotalRecocerable")> _
    Public Property Lead208TotalRecocerable() As Global.System.Nullable(Of Decimal)
        Get
            ' Returns the field under its own spelling. GetProperty matches names exactly and by
            ' case, so reflection or binding code that looks this member up by a name it builds
            ' has to use Lead208TotalRecocerable.
            Return Me._Lead208TotalRecocerable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead208TotalRecocerable = value
            ' The string has to match Lead208TotalRecocerable character for character. A corrected
            ' spelling in only one of the property, attribute or this string would break either
            ' the mapping to the service or every binding on this member.
            Me.OnPropertyChanged("Lead208TotalRecocerable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead208TotalRecocerable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("LeadTotalUgL")> _
    Public Property LeadTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A stored LeadTotalUgL of 0.00 and one of 0 are equal to =, Equals and GetHashCode,
            ' yet print differently. De-duplicating by printed text would therefore keep both.
            Return Me._LeadTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._LeadTotalUgL = value
            Me.OnPropertyChanged("LeadTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _LeadTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("LeadTotalMgL")> _
    Public Property LeadTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' The old value is not passed to handlers. A listener that needs to know what
            ' LeadTotalMgL was before the change has to keep its own copy from an earlier event or
            ' read.
            Return Me._LeadTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._LeadTotalMgL = value
            Me.OnPropertyChanged("LeadTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _LeadTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead206Extractable")> _
    Public Property Lead206Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Parse("") throws FormatException. The caller has to turn blank text for
            ' Lead206Extractable into Nothing before any parse, or the assignment is never
            ' reached.
            Return Me._Lead206Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead206Extractable = value
            Me.OnPropertyChanged("Lead206Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead206Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead207Extractable")> _
    Public Property Lead207Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' A literal such as 0.5 without the D suffix is a Double. With Option Strict On,
            ' assigning it here is a compile error. With Option Strict Off it is converted through
            ' CDec at run time.
            Return Me._Lead207Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead207Extractable = value
            Me.OnPropertyChanged("Lead207Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead207Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead208Extractable")> _
    Public Property Lead208Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' OrderByDescending on Lead208Extractable reverses the default comparer, so samples
            ' where it is Nothing move to the end, after the smallest stored values.
            Return Me._Lead208Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead208Extractable = value
            Me.OnPropertyChanged("Lead208Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead208Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("LeadExtractableUgL")> _
    Public Property LeadExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' ThenBy(Function(s) s.LeadExtractableUgL) after OrderBy(Function(s) s.StationNo)
            ' sorts each station's samples by this member. Missing values come first inside every
            ' station, because the same Nullable comparer applies.
            Return Me._LeadExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._LeadExtractableUgL = value
            Me.OnPropertyChanged("LeadExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _LeadExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("LeadExtractableMgL")> _
    Public Property LeadExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' s.LeadExtractableMgL = s.LeadExtractableMgL * 2D turns a stored 1.5 into 3.0 and
            ' leaves Nothing as Nothing. In both cases the setter runs and PropertyChanged fires.
            Return Me._LeadExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._LeadExtractableMgL = value
            Me.OnPropertyChanged("LeadExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _LeadExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead206Dissolved")> _
    Public Property Lead206Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Not s.Lead206Dissolved.HasValue OrElse s.Lead206Dissolved.Value < 5D is True for a
            ' missing reading and for any stored value under 5. OrElse skips the .Value read when
            ' the first part is already True.
            Return Me._Lead206Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead206Dissolved = value
            Me.OnPropertyChanged("Lead206Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead206Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead207Dissolved")> _
    Public Property Lead207Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' RiverSample is a class, so Dim t = s shares the same sample rather than copying it.
            ' t.Lead207Dissolved = 1D therefore changes s as well and raises the event that s's
            ' listeners receive.
            Return Me._Lead207Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead207Dissolved = value
            Me.OnPropertyChanged("Lead207Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead207Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Lead208Dissolved")> _
    Public Property Lead208Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Copying values between samples goes property by property. t.Lead208Dissolved =
            ' s.Lead208Dissolved copies the number or the Nothing and raises the event on t, not
            ' on s.
            Return Me._Lead208Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Lead208Dissolved = value
            Me.OnPropertyChanged("Lead208Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Lead208Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("LeadDissolvedUgL")> _
    Public Property LeadDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' CObj(s.LeadDissolvedUgL) is a boxed Decimal when a value is stored, so TypeOf o Is
            ' Decimal is True. For a missing reading the result is Nothing and the TypeOf test is
            ' False.
            Return Me._LeadDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._LeadDissolvedUgL = value
            Me.OnPropertyChanged("LeadDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _LeadDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("LeadDissolvedMgL")> _
    Public Property LeadDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Sum over an empty set of samples returns 0 for this member, the same as a set where
            ' every LeadDissolvedMgL is Nothing. Counting HasValue separately tells both cases
            ' apart from a real zero total.
            Return Me._LeadDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._LeadDissolvedMgL = value
            Me.OnPropertyChanged("LeadDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _LeadDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The manganese members run from Manganese55TotalRecoverable to ManganeseDissolvedMgL. Like
    ''' the other metals, each UgL and MgL pair is two separate fields that nothing here keeps
    ''' consistent.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Manganese55TotalRecoverable")> _
    Public Property Manganese55TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' With Manganese55Dissolved at 30 and Manganese55TotalRecoverable at 25, the class
            ' keeps both. The test dissolved > total is True, and nothing in this class reacts to
            ' it.
            Return Me._Manganese55TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Manganese55TotalRecoverable = value
            Me.OnPropertyChanged("Manganese55TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Manganese55TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ManganeseTotalUgl")> _
    Public Property ManganeseTotalUgl() As Global.System.Nullable(Of Decimal)
        Get
            ' The member name ends in Ugl, with a lower-case l. GetProperty matches case by
            ' default, so a lookup built from the pattern the other metals use, ending in UgL,
            ' finds no property here.
            Return Me._ManganeseTotalUgl
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ManganeseTotalUgl = value
            Me.OnPropertyChanged("ManganeseTotalUgl")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ManganeseTotalUgl As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ManganeseTotalMgL")> _
    Public Property ManganeseTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' t.ManganeseTotalMgL = s.ManganeseTotalMgL copies the Decimal including its scale, so
            ' 0.0500 stays 0.0500 on t.
            Return Me._ManganeseTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ManganeseTotalMgL = value
            Me.OnPropertyChanged("ManganeseTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ManganeseTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Manganese55Extractable")> _
    Public Property Manganese55Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' CDec applied to a Single keeps about 7 significant digits, so CDec(0.1F) stores 0.1.
            ' Instrument data held as Single loses its digits beyond that point before it reaches
            ' this member.
            Return Me._Manganese55Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Manganese55Extractable = value
            Me.OnPropertyChanged("Manganese55Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Manganese55Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ManganeseExtractableUgL")> _
    Public Property ManganeseExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Parse trims leading and trailing spaces under the default style, so " 0.02 "
            ' gives 0.02. Internal spaces, as in "0. 02", still throw FormatException.
            Return Me._ManganeseExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ManganeseExtractableUgL = value
            Me.OnPropertyChanged("ManganeseExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ManganeseExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ManganeseExtratableMgL")> _
    Public Property ManganeseExtratableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Returned as stored. The property, field, attribute and notification share the
            ' spelling ManganeseExtratableMgL, and any name-based lookup or binding path has to
            ' match it.
            Return Me._ManganeseExtratableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ManganeseExtratableMgL = value
            Me.OnPropertyChanged("ManganeseExtratableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ManganeseExtratableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Manganese55Dissolved")> _
    Public Property Manganese55Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' s.Manganese55Dissolved > 10 compares in Decimal, because the Integer 10 widens to
            ' Decimal. Unlike a Double literal, it lets no binary rounding into the comparison.
            Return Me._Manganese55Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Manganese55Dissolved = value
            Me.OnPropertyChanged("Manganese55Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Manganese55Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ManganeseDissolvedUgL")> _
    Public Property ManganeseDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Folding values with Aggregate and + stops at the first Nothing, so 1, Nothing and 2
            ' fold to Nothing, whereas Sum over the same ManganeseDissolvedUgL values gives 3.
            Return Me._ManganeseDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ManganeseDissolvedUgL = value
            Me.OnPropertyChanged("ManganeseDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ManganeseDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ManganeseDissolvedMgL")> _
    Public Property ManganeseDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal arithmetic that would need more than 28 places rounds to fit. 1D / 3D * 3D
            ' gives 0.9999999999999999999999999999, not 1, so derived values from this member can
            ' miss an exact comparison.
            Return Me._ManganeseDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ManganeseDissolvedMgL = value
            Me.OnPropertyChanged("ManganeseDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ManganeseDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' MercuryTotal is the only mercury member. It has no UgL or MgL companion, so a consumer
    ''' reading mercury has just this one value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("MercuryTotal")> _
    Public Property MercuryTotal() As Global.System.Nullable(Of Decimal)
        Get
            ' MercuryTotal has no sibling member, so it is the only place a sample holds mercury.
            ' Nothing here means no value was supplied for this sample, and no other member in the
            ' class holds one.
            Return Me._MercuryTotal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._MercuryTotal = value
            Me.OnPropertyChanged("MercuryTotal")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _MercuryTotal As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The nickel members run from Nickel60TotalRecoverable to NickelDIssolvedMgL. Each stored
    ''' value is independent, and every setter raises its own notification.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Nickel60TotalRecoverable")> _
    Public Property Nickel60TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Passing s.Nickel60TotalRecoverable ByVal hands the method a copy. The method cannot
            ' change the sample through it, and no event is raised.
            Return Me._Nickel60TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Nickel60TotalRecoverable = value
            Me.OnPropertyChanged("Nickel60TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Nickel60TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NickelTotalUgL")> _
    Public Property NickelTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A HashSet(Of Decimal?) built from NickelTotalUgL values holds 2 and 2.00 as one
            ' entry and Nothing as another. Equality ignores scale and treats two missing values
            ' as equal.
            Return Me._NickelTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NickelTotalUgL = value
            Me.OnPropertyChanged("NickelTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NickelTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NickelTotalMgL")> _
    Public Property NickelTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' The event name is the same literal as the property. A handler that matches on
            ' NameOf(RiverSample.NickelTotalMgL) keeps matching as long as both are renamed
            ' together.
            Return Me._NickelTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NickelTotalMgL = value
            Me.OnPropertyChanged("NickelTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NickelTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Nickel60Extractable")> _
    Public Property Nickel60Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Round(0.05D, 1) gives 0.0 and Decimal.Round(0.15D, 1) gives 0.2, because
            ' halves go to the even digit. Small Nickel60Extractable values can round down to zero
            ' this way.
            Return Me._Nickel60Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Nickel60Extractable = value
            Me.OnPropertyChanged("Nickel60Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Nickel60Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NickelExtractableUgL")> _
    Public Property NickelExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' ToString("P1") multiplies by 100, so a stored 0.125 prints as 12.5 with a percent
            ' sign under the invariant culture. The stored value itself is unchanged.
            Return Me._NickelExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NickelExtractableUgL = value
            Me.OnPropertyChanged("NickelExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NickelExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NickelExtractableMgL")> _
    Public Property NickelExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Swapping NickelExtractableMgL between two samples takes a temporary and two setter
            ' calls, which raise one event on each sample.
            Return Me._NickelExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NickelExtractableMgL = value
            Me.OnPropertyChanged("NickelExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NickelExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Nickel60Dissolved")> _
    Public Property Nickel60Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Nickel60Dissolved is returned without any check against Nickel60TotalRecoverable or
            ' Nickel60Extractable. A caller comparing the three sees whatever combination the
            ' service or earlier assignments left.
            Return Me._Nickel60Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Nickel60Dissolved = value
            Me.OnPropertyChanged("Nickel60Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Nickel60Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NickelDissolvedUgL")> _
    Public Property NickelDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A comparison with a Single, as in s.NickelDissolvedUgL > 0.3F, converts the Decimal
            ' to Single and compares at about 7 digits. Using 0.3D gives an exact Decimal
            ' comparison.
            Return Me._NickelDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NickelDissolvedUgL = value
            Me.OnPropertyChanged("NickelDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NickelDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NickelDIssolvedMgL")> _
    Public Property NickelDIssolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Returns _NickelDIssolvedMgL. GetProperty matches case by default, so a lookup for
            ' the name with a lower-case i finds no property, and code that reaches this member by
            ' name has to use the capital I.
            Return Me._NickelDIssolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._NickelDIssolvedMgL = value
            ' The string passed here is the exact property name, capitals included. Listeners
            ' compare the text they receive, so it must stay identical to the property name.
            Me.OnPropertyChanged("NickelDIssolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _NickelDIssolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The selenium members run from Selenium77TotalRecoverable to SeleniumDissolvedMgL. Selenium77
    ''' and Selenium82 are separate members, and no code sums or compares them.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Selenium77TotalRecoverable")> _
    Public Property Selenium77TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Filling every selenium member of one sample raises one PropertyChanged per
            ' assignment, twelve in all if each member is assigned once, since each has its own
            ' setter.
            Return Me._Selenium77TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Selenium77TotalRecoverable = value
            Me.OnPropertyChanged("Selenium77TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Selenium77TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Selenium82TotalRecoverable")> _
    Public Property Selenium82TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Selenium82TotalRecoverable starts as Nothing on a new sample. A sample built by
            ' CreateRiverSample reports HasValue False here until something assigns it.
            Return Me._Selenium82TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Selenium82TotalRecoverable = value
            Me.OnPropertyChanged("Selenium82TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Selenium82TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SeleniumTotalUgL")> _
    Public Property SeleniumTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' ToString("N0") rounds to a whole number and adds group separators. 12345.5 prints as
            ' 12,346 under the invariant culture, with the half rounded away from zero.
            Return Me._SeleniumTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SeleniumTotalUgL = value
            Me.OnPropertyChanged("SeleniumTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SeleniumTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SeleniumTotalMgL")> _
    Public Property SeleniumTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' The event does not say whether SeleniumTotalMgL was cleared or updated. A handler
            ' tells the two apart only by reading the member back, where HasValue False means
            ' Nothing was assigned.
            Return Me._SeleniumTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SeleniumTotalMgL = value
            Me.OnPropertyChanged("SeleniumTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SeleniumTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Selenium77Extractable")> _
    Public Property Selenium77Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Math.Abs(-0.3D) is 0.3. An absolute difference Math.Abs(a.Value - b.Value) between
            ' Selenium77Extractable and Selenium82Extractable needs both HasValue checks before
            ' .Value is read.
            Return Me._Selenium77Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Selenium77Extractable = value
            Me.OnPropertyChanged("Selenium77Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Selenium77Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Selenium82Extractable")> _
    Public Property Selenium82Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Ordering by Selenium82Extractable puts samples where it is Nothing first even when
            ' Selenium77Extractable holds a value. The sort sees only the member it is given.
            Return Me._Selenium82Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Selenium82Extractable = value
            Me.OnPropertyChanged("Selenium82Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Selenium82Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SeleniumExtractableUgL")> _
    Public Property SeleniumExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Parse("0.001000") keeps scale 6, so the text round-trips. Assigning the
            ' parsed value and calling ToString() on this getter's result gives 0.001000 again.
            Return Me._SeleniumExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SeleniumExtractableUgL = value
            Me.OnPropertyChanged("SeleniumExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SeleniumExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SeleniumExtractableMgL")> _
    Public Property SeleniumExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal.Parse("+0.2") gives 0.2. The default number style accepts a leading plus
            ' sign, so signed text parses without trimming.
            Return Me._SeleniumExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SeleniumExtractableMgL = value
            Me.OnPropertyChanged("SeleniumExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SeleniumExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Selenium77Dissolved")> _
    Public Property Selenium77Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Comparing Selenium77Dissolved between two samples with Nullable.Equals treats two
            ' missing values as equal. A change detector built on it therefore reports no change
            ' when Nothing is replaced by Nothing.
            Return Me._Selenium77Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Selenium77Dissolved = value
            Me.OnPropertyChanged("Selenium77Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Selenium77Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Selenium82Dissolved")> _
    Public Property Selenium82Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Assigning Nothing returns Selenium82Dissolved to its initial state. There is no
            ' separate reset method, and that assignment raises the same event as any other.
            Return Me._Selenium82Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Selenium82Dissolved = value
            Me.OnPropertyChanged("Selenium82Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Selenium82Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SeleniumDissolvedUgL")> _
    Public Property SeleniumDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimals compare by magnitude, so 0.5 > 0.45 is True even though the text 0.45 sorts
            ' before 0.5 as a string. Sorting SeleniumDissolvedUgL by its ToString output would
            ' place 10 before 9.
            Return Me._SeleniumDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SeleniumDissolvedUgL = value
            Me.OnPropertyChanged("SeleniumDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SeleniumDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SeleniumDissolvedMgL")> _
    Public Property SeleniumDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A stored 0 in SeleniumDissolvedMgL passes a HasValue filter, adds 0 to Sum and pulls
            ' an Average down. A Nothing affects neither.
            Return Me._SeleniumDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._SeleniumDissolvedMgL = value
            Me.OnPropertyChanged("SeleniumDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SeleniumDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The zinc members run from Zinc66TotalRecoverable to ZincDissolvedMgL. Zinc66 and Zinc68 are
    ''' stored independently of each other and of the UgL and MgL members.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Zinc66TotalRecoverable")> _
    Public Property Zinc66TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' With 10 and Nothing stored, Zinc66TotalRecoverable + Zinc68TotalRecoverable gives
            ' Nothing. If(a, 0D) + If(b, 0D) gives 10 but no longer shows that one member was
            ' missing.
            Return Me._Zinc66TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Zinc66TotalRecoverable = value
            Me.OnPropertyChanged("Zinc66TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Zinc66TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Zinc68TotalRecoverable")> _
    Public Property Zinc68TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' The getter returns the same field whether the value came from the service or from
            ' code, so it cannot tell where Zinc68TotalRecoverable came from.
            Return Me._Zinc68TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Zinc68TotalRecoverable = value
            Me.OnPropertyChanged("Zinc68TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Zinc68TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ZincTotalUgL")> _
    Public Property ZincTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A two-way binding that writes back to ZincTotalUgL calls this setter. It stores the
            ' new value and raises ZincTotalUgL, the same path an assignment in code takes.
            Return Me._ZincTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ZincTotalUgL = value
            Me.OnPropertyChanged("ZincTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ZincTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ZincTotalMgL")> _
    Public Property ZincTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Every Long fits in a Decimal, so an assignment from a Long stays exact.
            ' s.ZincTotalMgL = 9000000000L stores 9000000000.
            Return Me._ZincTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ZincTotalMgL = value
            Me.OnPropertyChanged("ZincTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ZincTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Zinc66Extractable")> _
    Public Property Zinc66Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Reading Zinc66Extractable costs one field read, so calling the getter repeatedly in
            ' a loop costs about the same as caching it in a local.
            Return Me._Zinc66Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Zinc66Extractable = value
            Me.OnPropertyChanged("Zinc66Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Zinc66Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Zince68Extractable")> _
    Public Property Zince68Extractable() As Global.System.Nullable(Of Decimal)
        Get
            ' Returns _Zince68Extractable. A name filter on StartsWith("Zinc") picks this member
            ' up, but one on StartsWith("Zinc68") does not.
            Return Me._Zince68Extractable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Zince68Extractable = value
            ' The notification text matches the property name Zince68Extractable exactly. Bindings
            ' and DataServiceCollection tracking only follow this member while the two stay
            ' identical.
            Me.OnPropertyChanged("Zince68Extractable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Zince68Extractable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ZincExtractableUgL")> _
    Public Property ZincExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A negative ZincExtractableUgL is stored and returned as it is. A caller that clamps
            ' with Math.Max(0D, value) has to assign the result back for listeners to hear about
            ' it.
            Return Me._ZincExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ZincExtractableUgL = value
            Me.OnPropertyChanged("ZincExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ZincExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ZincExtractableMgL")> _
    Public Property ZincExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' The scale of ZincExtractableMgL can be read through Decimal.GetBits, whose fourth
            ' element holds it in bits 16 to 23. A stored 0.250 reports 3 and 0.25 reports 2.
            Return Me._ZincExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ZincExtractableMgL = value
            Me.OnPropertyChanged("ZincExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ZincExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Zinc66Dissolved")> _
    Public Property Zinc66Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Zinc66Dissolved is assigned and read as a whole Nullable. HasValue and Value cannot
            ' be set separately, so changing the number means assigning a new value through this
            ' property.
            Return Me._Zinc66Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Zinc66Dissolved = value
            Me.OnPropertyChanged("Zinc66Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Zinc66Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Zinc68Dissolved")> _
    Public Property Zinc68Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Each event names one member. A handler that recomputes a figure from several zinc
            ' values, Zinc68Dissolved among them, has to listen for every name it uses.
            Return Me._Zinc68Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Zinc68Dissolved = value
            Me.OnPropertyChanged("Zinc68Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Zinc68Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ZincDissolvedUgL")> _
    Public Property ZincDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Formatted with "0.00", a stored 0.005 prints as 0.01, because formatting rounds the
            ' half away from zero. Decimal.Round(0.005D, 2) gives 0.00.
            Return Me._ZincDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ZincDissolvedUgL = value
            Me.OnPropertyChanged("ZincDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ZincDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ZincDissolvedMgL")> _
    Public Property ZincDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' ZincDissolvedMgL holds one value per sample, and the setter overwrites the field.
            ' Keeping a history of changes means recording each value when PropertyChanged
            ' arrives.
            Return Me._ZincDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ZincDissolvedMgL = value
            Me.OnPropertyChanged("ZincDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ZincDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' These arsenic members continue the group that starts at ArsenicTotal. Putting them here has
    ''' no effect on the service mapping. They do not update, and are not updated by, the arsenic
    ''' members declared earlier.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ArsenicTotalUgL")> _
    Public Property ArsenicTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' t.ArsenicTotalUgL = s.ArsenicTotal copies the number unchanged. No conversion of
            ' unit or scale happens anywhere between these members.
            Return Me._ArsenicTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ArsenicTotalUgL = value
            Me.OnPropertyChanged("ArsenicTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ArsenicTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ArsenicDissolvedUgL")> _
    Public Property ArsenicDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Assigning the number already stored still raises the notification. Code that loads
            ' values in a loop can compare with Nullable.Equals first if it wants no event for an
            ' unchanged ArsenicDissolvedUgL.
            Return Me._ArsenicDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ArsenicDissolvedUgL = value
            Me.OnPropertyChanged("ArsenicDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ArsenicDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ArsenicExtractableUgL")> _
    Public Property ArsenicExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' CreateRiverSample sets only SampleDate, so ArsenicExtractableUgL, like every other
            ' reading, is Nothing on a sample it returns.
            Return Me._ArsenicExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ArsenicExtractableUgL = value
            Me.OnPropertyChanged("ArsenicExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ArsenicExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("ArsenicExtractableMgL")> _
    Public Property ArsenicExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' The caller gets a copy, and Decimal is immutable, so the stored
            ' ArsenicExtractableMgL can be changed only through the setter.
            Return Me._ArsenicExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._ArsenicExtractableMgL = value
            Me.OnPropertyChanged("ArsenicExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _ArsenicExtractableMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The boron members run from Boron10TotalRecoverable to BoronDissolvedMgL. Each numbered
    ''' member and each UgL or MgL member is its own stored value, with nothing here deriving one
    ''' from another.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Boron10TotalRecoverable")> _
    Public Property Boron10TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Boron10TotalRecoverable and Boron11TotalRecoverable may both be Nothing while
            ' BoronTotalUgL has a value. Nothing here fills the numbered members from the total,
            ' or the total from them.
            Return Me._Boron10TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Boron10TotalRecoverable = value
            Me.OnPropertyChanged("Boron10TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Boron10TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Boron11TotalRecoverable")> _
    Public Property Boron11TotalRecoverable() As Global.System.Nullable(Of Decimal)
        Get
            ' Multiplying Boron11TotalRecoverable by a factor stays exact. 2.4 * 1.5D gives 3.60
            ' with scale two, which prints with the trailing zero.
            Return Me._Boron11TotalRecoverable
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Boron11TotalRecoverable = value
            Me.OnPropertyChanged("Boron11TotalRecoverable")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Boron11TotalRecoverable As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BoronTotalUgL")> _
    Public Property BoronTotalUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' BoronTotalUgL is stored with whatever sign it was given. Math.Sign returns -1 for a
            ' stored negative, which a caller can test before further use.
            Return Me._BoronTotalUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._BoronTotalUgL = value
            Me.OnPropertyChanged("BoronTotalUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _BoronTotalUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BoronTotalMgL")> _
    Public Property BoronTotalMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Math.Ceiling(-2.5D) gives -2 and Math.Floor(-2.5D) gives -3. Rounding a negative
            ' BoronTotalMgL to a whole number depends on which of the two a caller uses.
            Return Me._BoronTotalMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._BoronTotalMgL = value
            Me.OnPropertyChanged("BoronTotalMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _BoronTotalMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Boron10ExtractableUgL")> _
    Public Property Boron10ExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Boron10ExtractableUgL has no MgL partner with the same digits, and
            ' Boron11ExtractableMgL has no UgL partner. Each is the only numbered extractable
            ' boron member of its kind.
            Return Me._Boron10ExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Boron10ExtractableUgL = value
            Me.OnPropertyChanged("Boron10ExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Boron10ExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Boron11ExtractableMgL")> _
    Public Property Boron11ExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Boron11ExtractableMgL stands alone. Reading it beside Boron10ExtractableUgL compares
            ' members with different name endings, and no code here converts between them.
            Return Me._Boron11ExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Boron11ExtractableMgL = value
            Me.OnPropertyChanged("Boron11ExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Boron11ExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BoronExtractableUgL")> _
    Public Property BoronExtractableUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' A view bound to BoronExtractableUgL refreshes only on this name. Updating
            ' Boron10ExtractableUgL does not refresh it.
            Return Me._BoronExtractableUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._BoronExtractableUgL = value
            Me.OnPropertyChanged("BoronExtractableUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _BoronExtractableUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BoronExtractableMgL")> _
    Public Property BoronExtractableMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' ToString("F3") prints a stored 0.0005 as 0.001, rounding the half away from zero. A
            ' reader of that text cannot tell it from a stored 0.001 without the unformatted
            ' value.
            Return Me._BoronExtractableMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._BoronExtractableMgL = value
            Me.OnPropertyChanged("BoronExtractableMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _BoronExtractableMgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Boron10Dissolved")> _
    Public Property Boron10Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Boron10Dissolved takes up to 28 decimal places. Assigning
            ' 0.0000000000000000000000000001D, the smallest positive Decimal, stores it exactly.
            Return Me._Boron10Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Boron10Dissolved = value
            Me.OnPropertyChanged("Boron10Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Boron10Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Boron11Dissolved")> _
    Public Property Boron11Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Boron11Dissolved > Boron10Dissolved yields Nothing when either is missing, and If
            ' treats that as False. An If ... Else therefore takes the Else branch both for a
            ' missing pair and for a smaller value.
            Return Me._Boron11Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Boron11Dissolved = value
            Me.OnPropertyChanged("Boron11Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Boron11Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BoronDissolvedUgL")> _
    Public Property BoronDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' BoronDissolvedUgL belongs to one sample. In a list of samples, updating one sample
            ' raises the event on that sample only.
            Return Me._BoronDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._BoronDissolvedUgL = value
            Me.OnPropertyChanged("BoronDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _BoronDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BoronDissolvedMgL")> _
    Public Property BoronDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Writing BoronDissolvedMgL from two sources in turn leaves the second value, and
            ' listeners receive one event for each write.
            Return Me._BoronDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._BoronDissolvedMgL = value
            Me.OnPropertyChanged("BoronDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _BoronDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' CyanideTotal and Cyanide are two members with two wire names. A sample may carry either or
    ''' both, and the class does not treat one as a fallback for the other.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CyanideTotal")> _
    Public Property CyanideTotal() As Global.System.Nullable(Of Decimal)
        Get
            ' Copying Cyanide into CyanideTotal, or the reverse, is a plain assignment through the
            ' target's setter and raises only the target member's event.
            Return Me._CyanideTotal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CyanideTotal = value
            Me.OnPropertyChanged("CyanideTotal")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CyanideTotal As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Cyanide")> _
    Public Property Cyanide() As Global.System.Nullable(Of Decimal)
        Get
            ' Cyanide raises PropertyChanged with "Cyanide". A handler testing
            ' e.PropertyName.StartsWith("Cyanide") matches both this member and CyanideTotal,
            ' while an exact comparison matches only this one.
            Return Me._Cyanide
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Cyanide = value
            Me.OnPropertyChanged("Cyanide")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Cyanide As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' The iron members, Iron54Dissolved to IronDissolvedMgL, exist only in dissolved form in this
    ''' class. Each is stored and notified separately.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Iron54Dissolved")> _
    Public Property Iron54Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' Iron54Dissolved and Iron57Dissolved are read independently. If(s.Iron54Dissolved,
            ' s.Iron57Dissolved) picks one, and the argument order decides which wins when both
            ' have values.
            Return Me._Iron54Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Iron54Dissolved = value
            Me.OnPropertyChanged("Iron54Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Iron54Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Iron57Dissolved")> _
    Public Property Iron57Dissolved() As Global.System.Nullable(Of Decimal)
        Get
            ' No other setter writes Iron57Dissolved, so its value changes only through this
            ' property's setter, whoever calls it.
            Return Me._Iron57Dissolved
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Iron57Dissolved = value
            Me.OnPropertyChanged("Iron57Dissolved")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Iron57Dissolved As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("IronDissolvedUgL")> _
    Public Property IronDissolvedUgL() As Global.System.Nullable(Of Decimal)
        Get
            ' IronDissolvedUgL has no total or extractable iron counterpart in this class, so the
            ' class holds only dissolved iron.
            Return Me._IronDissolvedUgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._IronDissolvedUgL = value
            Me.OnPropertyChanged("IronDissolvedUgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _IronDissolvedUgL As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("IronDissolvedMgL")> _
    Public Property IronDissolvedMgL() As Global.System.Nullable(Of Decimal)
        Get
            ' Displayed with "0.###", IronDissolvedMgL drops trailing zeros. 0.100 prints as 0.1,
            ' and 0.1005 shows as 0.101 while the stored value keeps all four places.
            Return Me._IronDissolvedMgL
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._IronDissolvedMgL = value
            Me.OnPropertyChanged("IronDissolvedMgL")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _IronDissolvedMgL As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' HardnessTotal and HardnessTotal2 are separate members with separate wire names. No code here
    ''' relates them, and neither is calculated from the calcium or magnesium readings.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("HardnessTotal")> _
    Public Property HardnessTotal() As Global.System.Nullable(Of Decimal)
        Get
            ' HardnessTotal is not computed from CalciumDissolved or MagnesiumDissolvedFiltered.
            ' Assigning either of those raises no event for HardnessTotal, so a view of hardness
            ' does not refresh when they change.
            Return Me._HardnessTotal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._HardnessTotal = value
            Me.OnPropertyChanged("HardnessTotal")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _HardnessTotal As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("HardnessTotal2")> _
    Public Property HardnessTotal2() As Global.System.Nullable(Of Decimal)
        Get
            ' HardnessTotal2 and HardnessTotal are independent fields. If(s.HardnessTotal,
            ' s.HardnessTotal2) is one way to read whichever is present, with HardnessTotal
            ' preferred.
            Return Me._HardnessTotal2
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._HardnessTotal2 = value
            Me.OnPropertyChanged("HardnessTotal2")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _HardnessTotal2 As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Bicarbonate, BicarbonateLab, Carbonate and CarbonateLab are four independent values. As with
    ''' the pH pair, nothing compares a lab member with its counterpart.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Bicarbonate")> _
    Public Property Bicarbonate() As Global.System.Nullable(Of Decimal)
        Get
            ' Bicarbonate minus BicarbonateLab gives 2.5 with 120.5 and 118. With either missing,
            ' the lifted subtraction gives Nothing, which a tolerance test then treats as failing.
            Return Me._Bicarbonate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Bicarbonate = value
            Me.OnPropertyChanged("Bicarbonate")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Bicarbonate As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BicarbonateLab")> _
    Public Property BicarbonateLab() As Global.System.Nullable(Of Decimal)
        Get
            ' BicarbonateLab is written only by its own setter. A lab figure arriving later does
            ' not replace Bicarbonate, and both values stay readable side by side.
            Return Me._BicarbonateLab
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._BicarbonateLab = value
            Me.OnPropertyChanged("BicarbonateLab")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _BicarbonateLab As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Carbonate")> _
    Public Property Carbonate() As Global.System.Nullable(Of Decimal)
        Get
            ' Carbonate + Bicarbonate gives Nothing if either is missing. With 0 and 120.5 it
            ' gives 120.5, since a stored 0 is an ordinary value.
            Return Me._Carbonate
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._Carbonate = value
            Me.OnPropertyChanged("Carbonate")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Carbonate As Global.System.Nullable(Of Decimal)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("CarbonateLab")> _
    Public Property CarbonateLab() As Global.System.Nullable(Of Decimal)
        Get
            ' CarbonateLab is the last reading in the class. Like all the others it sits behind a
            ' setter that notifies under its own name, and nothing here ties it to Carbonate.
            Return Me._CarbonateLab
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            Me._CarbonateLab = value
            Me.OnPropertyChanged("CarbonateLab")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _CarbonateLab As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' StationNo is the first half of the key. Nothing and an empty string are different values,
    ''' and both are accepted. Text is stored without trimming or case folding, so a value with a
    ''' trailing space is a different key from the same value without it.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("StationNo")> _
    Public Property StationNo() As String
        Get
            ' Returns the text as stored, Nothing included. VB's = on strings treats Nothing and
            ' "" as equal, unlike String.Equals, so code that matches keys has to choose its
            ' comparison with that difference in mind.
            Return Me._StationNo
        End Get
        Set(ByVal value As String)
            ' Only the text changes here. Station is not touched, so StationNo and the Station
            ' reference can name different stations. Nothing in this class keeps them in step.
            Me._StationNo = value
            ' The event names StationNo only, and no event for Station follows. Listeners bound to
            ' the navigation reference are not refreshed by a change to the key text.
            Me.OnPropertyChanged("StationNo")
        End Set
    End Property
    ''' <summary>
    ''' Starts as Nothing, both after New and after CreateRiverSample, until the caller or the
    ''' service supplies a value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _StationNo As String

    ''' <summary>
    ''' SampleDate is the second half of the key and, being a DateTimeOffset, has no "no date"
    ''' value; an unset sample carries DateTimeOffset.MinValue. DateTimeOffset.Equals compares the
    ''' UTC instant, so 10:00 +02:00 and 08:00 +00:00 are equal even though they print differently.
    ''' The offset is still kept on the stored value, so display code shows whichever offset was
    ''' assigned or received.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("SampleDate")> _
    Public Property SampleDate() As Global.System.DateTimeOffset
        Get
            ' Returns the value with its stored offset. Code that needs UTC has to call
            ' ToUniversalTime or read UtcDateTime itself.
            Return Me._SampleDate
        End Get
        Set(ByVal value As Global.System.DateTimeOffset)
            ' No validation happens here. MinValue, MaxValue and any offset the type allows are
            ' stored as given, and since this is a key property the new value changes which sample
            ' the object claims to be.
            Me._SampleDate = value
            ' The setter compares nothing, so moving SampleDate from 10:00 +02:00 to 08:00 +00:00
            ' still raises this event even though the two values are equal as instants.
            Me.OnPropertyChanged("SampleDate")
        End Set
    End Property
    ''' <summary>
    ''' An unset SampleDate equals every other unset one. Two fresh samples given the same StationNo
    ''' therefore share one key until a date is assigned.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _SampleDate As Global.System.DateTimeOffset

    ''' <summary>
    ''' The navigation reference to the sample's Station. The client does not load it on its own.
    ''' After a query without an expand or an explicit load, it stays Nothing even when the station
    ''' exists on the service, so Nothing here does not mean "no station".
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"), _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Station")> _
    Public Property Station() As Station
        Get
            ' Returns whatever reference was last stored, and performs no load. Reading Station on
            ' a sample fetched without its related station returns Nothing every time until
            ' something sets it.
            Return Me._Station
        End Get
        Set(ByVal value As Station)
            ' Only the local reference changes. StationNo is not updated. Outside a
            ' DataServiceCollection, the link reaches the service only if the caller also tells
            ' the context, for example with SetLink.
            Me._Station = value
            ' The event names Station alone. Bindings whose path runs through Station re-evaluate
            ' from the new reference after this event, but a change inside the Station object
            ' itself raises no event here.
            Me.OnPropertyChanged("Station")
        End Set
    End Property
    ''' <summary>
    ''' Holds a reference to the Station object, so the station stays reachable for as long as this
    ''' sample is.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
    Private _Station As Station

    ''' <summary>
    ''' A subscriber stays reachable for as long as this sample holds its handler. Long-lived
    ''' samples with short-lived listeners should have the handler removed when it is no longer
    ''' wanted.
    ''' </summary>
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' Protected and Overridable, so a subclass can hook every change in one place. An override
        ''' that skips MyBase.OnPropertyChanged silences both listeners and DataServiceCollection
        ''' tracking. The name is passed through unchecked. By INotifyPropertyChanged convention,
        ''' Nothing or an empty string means every property changed, and a bound view refreshes all
        ''' of its bindings.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' RaiseEvent does nothing when no handler is attached, so it never throws for want of
            ' subscribers. Handlers run synchronously on the thread that called the setter, in the
            ' order they were added. If one throws, the exception leaves the setter and the
            ' handlers after it are not called. The backing field already holds the new value by
            ' then, so the sample keeps the change even though some listeners never heard of it. A
            ' fresh PropertyChangedEventArgs is built for every call, so no two notifications
            ' share an args object.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
        End Sub
End Class
End Namespace
