Imports System.Collections.Generic
Imports System.Text


''' <summary>
''' Display model for a project's greenhouse gas figures. Each Display property renders its
''' nullable value, or "XX" when the value is absent.
''' </summary>
Public Class GHGEmissionsInfo

    Private _operatorName As String
    Private _projectId As Integer
    Private _projectIdentifier As Integer?
    Private _productionType As String
    Private _exceedsThreshold As Boolean
    Private _isCoGen As Boolean
    Private _tonnesTotalGHG As Decimal?
    Private _tonnesGHGFromCoGeneration As Decimal?
    Private _tonnesGHGFromBitumenCrudeOil As Decimal?
    Private _emissionsPerformanceCredits As Integer?
    Private _emissionsIntensity As Decimal?
    Private _requiredReduction As Decimal?
    ''' <summary>
    ''' 0 means the year is unknown. DataYearDisplay and EmissionsThreshold both test for it.
    ''' </summary>
    Private _dataYear As Integer = 0
    Private _powerCompanyDisplay As String
    ''' <summary>
    ''' Defaults to Unknown, so IsSGER, IsSGRR, NotReporting and NotOperating all read False
    ''' until a status is set.
    ''' </summary>
    Private _emissionsReportingStatus As EmissionsFacilityType = EmissionsFacilityType.Unknown
    Private _website As String 'url
    Private _projectSpecificUrl As String 'Project specific GHG url
    ''' <summary>
    ''' These lists start empty. ProjectDisplay falls back to OperatorName while ProjectNames is
    ''' empty.
    ''' </summary>
    Public ProjectNames As List(Of String) = New List(Of String)
    Public SGERIDs As List(Of String) = New List(Of String)
    Public SGRRIDs As List(Of String) = New List(Of String)

    ''' <summary>
    ''' Defaults to 0. Every constructor except the parameterless one sets it from its first
    ''' argument.
    ''' </summary>
    Public Property ProjectId() As Integer
        Get
            Return _projectId
        End Get
        Set(value As Integer)
            _projectId = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns GetValueOrDefault, so a value that was never set reads as 0 and cannot be
    ''' told apart from a real 0. Only the setter and the five-argument constructor fill the backing
    ''' field, and the setter cannot put it back to Nothing.
    ''' </summary>
    Public Property ProjectIdentifier() As Integer
        Get
            Return _projectIdentifier.GetValueOrDefault()
        End Get
        Set(value As Integer)
            _projectIdentifier = value
        End Set
    End Property

    Public Property OperatorName() As String
        Get
            Return _operatorName
        End Get
        Set(value As String)
            _operatorName = value
        End Set
    End Property

    Public Property Website() As String
        Get
            Return _website
        End Get
        Set(value As String)
            _website = value
        End Set
    End Property

    Public Property ProjectSpecificURL() As String
        Get
            Return _projectSpecificUrl
        End Get
        Set(value As String)
            _projectSpecificUrl = value
        End Set
    End Property

    Public Property ProductionType() As String
        Get
            Return _productionType
        End Get
        Set(value As String)
            _productionType = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing marks a missing figure and makes TonnesTotalGHGDisplay show XX. Zero is a real value
    ''' but, as noted below, it renders as an empty string instead.
    ''' </summary>
    Public Property TonnesTotalGHG() As Decimal?
        Get
            Return _tonnesTotalGHG
        End Get
        Set(value As Decimal?)
            _tonnesTotalGHG = value
        End Set
    End Property

    ''' <summary>
    ''' Formats with the current culture, so the group separator follows the thread's culture
    ''' settings. Only Nothing produces XX. Any stored value, including zero, goes through the
    ''' format string.
    ''' </summary>
    Public ReadOnly Property TonnesTotalGHGDisplay() As String
        Get
            Dim totalEmissions As String
            If (_tonnesTotalGHG.HasValue) Then
                ' The format has no 0 placeholder, so a zero total renders as an empty string.
                ' Fractions round, e.g. 1234567.6 shows as 1,234,568 with the culture's group
                ' separator.
                totalEmissions = _tonnesTotalGHG.Value.ToString("###,###,###,###")
            Else
                totalEmissions = "XX"
            End If
            Return totalEmissions
        End Get
    End Property

    Public Property TonnesGHGFromCoGeneration() As Decimal?
        Get
            Return _tonnesGHGFromCoGeneration
        End Get
        Set(value As Decimal?)
            _tonnesGHGFromCoGeneration = value
        End Set
    End Property


    ''' <summary>
    ''' Uses the same all-# pattern as the total, so a stored zero renders as an empty string and
    ''' not as XX or 0.
    ''' </summary>
    Public ReadOnly Property TonnesGHGFromCoGenerationDisplay() As String
        Get
            Dim totalCoGeneration As String
            If (_tonnesGHGFromCoGeneration.HasValue) Then
                ' Values wider than the pattern still show every digit, e.g. 1234567890 gives
                ' 1,234,567,890.
                totalCoGeneration = _tonnesGHGFromCoGeneration.Value.ToString("###,###,###")
            Else
                totalCoGeneration = "XX"
            End If
            Return totalCoGeneration
        End Get
    End Property

    Public Property TonnesGHGFromBitumenCrudeOil() As Decimal?
        Get
            Return _tonnesGHGFromBitumenCrudeOil
        End Get
        Set(value As Decimal?)
            _tonnesGHGFromBitumenCrudeOil = value
        End Set
    End Property


    ''' <summary>
    ''' Behaves exactly like the co-generation display. Fractions round to whole tonnes, e.g. 1234.6
    ''' shows as 1,235, and zero comes out as an empty string.
    ''' </summary>
    Public ReadOnly Property TonnesGHGFromBitumenCrudeOilDisplay() As String
        Get
            Dim totalBitumenCrudeOil As String
            If (_tonnesGHGFromBitumenCrudeOil.HasValue) Then
                totalBitumenCrudeOil = _tonnesGHGFromBitumenCrudeOil.Value.ToString("###,###,###")
            Else
                totalBitumenCrudeOil = "XX"
            End If
            Return totalBitumenCrudeOil
        End Get
    End Property

    ''' <summary>
    ''' Nothing here shows XX in RequiredReductionDisplay, while 0 shows 0.
    ''' </summary>
    Public Property RequiredReduction() As Decimal?
        Get
            Return _requiredReduction
        End Get
        Set(value As Decimal?)
            _requiredReduction = value
        End Set
    End Property


    Public ReadOnly Property RequiredReductionDisplay() As String
        Get
            Dim totalRequiredReduction As String
            If (_requiredReduction.HasValue) Then
                ' The trailing 0 makes zero show as "0", unlike the tonnage totals above.
                totalRequiredReduction = _requiredReduction.Value.ToString("###,###,##0")
            Else
                totalRequiredReduction = "XX"
            End If
            Return totalRequiredReduction
        End Get
    End Property

    Public Property EmissionsPerformanceCredits() As Integer?
        Get
            Return _emissionsPerformanceCredits
        End Get
        Set(value As Integer?)
            _emissionsPerformanceCredits = value
        End Set
    End Property


    ''' <summary>
    ''' The value is an Integer, so nothing rounds. For example, 12345 shows as 12,345 and 0 shows
    ''' as 0.
    ''' </summary>
    Public ReadOnly Property EmissionsPerformanceCreditsDisplay() As String
        Get
            Dim totalEmissionsPerformanceCredits As String
            If (_emissionsPerformanceCredits.HasValue) Then
                totalEmissionsPerformanceCredits = _emissionsPerformanceCredits.Value.ToString("###,###,##0")
            Else
                totalEmissionsPerformanceCredits = "XX"
            End If
            Return totalEmissionsPerformanceCredits
        End Get
    End Property

    ''' <summary>
    ''' Both intensity displays read this one backing field. The tonnes display formats it as it is,
    ''' and the kilograms display multiplies it by 1000 first.
    ''' </summary>
    Public Property EmissionsIntensityTonnesPerBarrel() As Decimal?
        Get
            Return _emissionsIntensity
        End Get
        Set(value As Decimal?)
            _emissionsIntensity = value
        End Set
    End Property


    Public ReadOnly Property EmissionsIntensityTonnesPerBarrelDisplay() As String
        Get
            Dim emissionsIntensity As String
            If (_emissionsIntensity.HasValue) Then
                ' Two decimals after rounding, e.g. 0.0845 shows as 0.08.
                emissionsIntensity = _emissionsIntensity.Value.ToString("###,###,##0.00")
            Else
                emissionsIntensity = "XX"
            End If
            Return emissionsIntensity
        End Get
    End Property


    ''' <summary>
    ''' The pattern keeps one decimal and at least one integer digit. For example, 0.08456 × 1000 =
    ''' 84.56 and shows as 84.6, while 0.00004 × 1000 = 0.04 and shows as 0.0.
    ''' </summary>
    Public ReadOnly Property EmissionsIntensityKilogramsPerBarrelDisplay() As String
        Get
            Dim emissionsIntensity As String
            If (_emissionsIntensity.HasValue) Then
                ' Converts tonnes to kilograms per barrel, e.g. 0.0845 × 1000 = 84.5, shown as
                ' 84.5.
                emissionsIntensity = (_emissionsIntensity.Value * 1000D).ToString("###,##0.0")
            Else
                emissionsIntensity = "XX"
            End If
            Return emissionsIntensity
        End Get
    End Property

    ''' <summary>
    ''' This one value drives both DataYearDisplay and EmissionsThreshold. Those two treat negative
    ''' years differently, so check both if the range of valid years changes.
    ''' </summary>
    Public Property DataYear() As Integer
        Get
            Return _dataYear
        End Get
        Set(value As Integer)
            _dataYear = value
        End Set
    End Property

    ''' <summary>
    ''' For example, 2012 shows as 2012 and 987 shows as 0987.
    ''' </summary>
    Public ReadOnly Property DataYearDisplay() As String
        Get
            Dim year As String
            If DataYear > 0 Then
                ' Pads to four digits. Values of 0 or below show XXXX.
                year = DataYear.ToString("0000")
            Else
                year = "XXXX"
            End If
            Return year
        End Get
    End Property

    ''' <summary>
    ''' A negative year is not 0, so it falls into the 2008-or-earlier branch and shows 100 KT,
    ''' while DataYearDisplay shows XXXX for the same year. Boundary example: 2008 gives 100 KT
    ''' CO2e/yr and 2009 gives 50 KT CO2e/yr.
    ''' </summary>
    Public ReadOnly Property EmissionsThreshold() As String
        Get
            Dim threshold As String
            ' An unknown year (0) shows XX. Years up to 2008 use the 100 KT threshold and
            ' later years use 50 KT.
            If Me.DataYear = 0 Then
                threshold = "XX"
            ElseIf Me.DataYear <= 2008 Then
                threshold = "100 KT CO2e/yr"
            Else
                threshold = "50 KT CO2e/yr"
            End If
            Return threshold
        End Get
    End Property

    ''' <summary>
    ''' This is the only value that the four status flags below compare against. Setting it switches
    ''' which flag reads True.
    ''' </summary>
    Public Property EmissionsReportingStatus() As EmissionsFacilityType
        Get
            Return _emissionsReportingStatus
        End Get
        Set(value As EmissionsFacilityType)
            _emissionsReportingStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Stored on its own and not derived from TonnesGHGFromCoGeneration. A project can have this
    ''' flag set with no co-generation tonnage, or the reverse.
    ''' </summary>
    Public Property IsCoGen() As Boolean
        Get
            Return _isCoGen
        End Get
        Set(value As Boolean)
            _isCoGen = value
        End Set
    End Property

    Public ReadOnly Property IsSGER() As Boolean
        Get
            ' Each status flag matches exactly one EmissionsFacilityType, so at most one of
            ' them is True at a time.
            Return CompareEmissionsStatus(EmissionsFacilityType.RegulatedOperator)
        End Get
    End Property

    ''' <summary>
    ''' True only when the status is Reporter.
    ''' </summary>
    Public ReadOnly Property IsSGRR() As Boolean
        Get
            Return CompareEmissionsStatus(EmissionsFacilityType.Reporter)
        End Get
    End Property

    ''' <summary>
    ''' True only when the status is NotReporting. It does not look at whether any tonnage values
    ''' are present.
    ''' </summary>
    Public ReadOnly Property NotReporting() As Boolean
        Get
            Return CompareEmissionsStatus(EmissionsFacilityType.NotReporting)
        End Get
    End Property

    ''' <summary>
    ''' True only when the status is NotOperating.
    ''' </summary>
    Public ReadOnly Property NotOperating() As Boolean
        Get
            Return CompareEmissionsStatus(EmissionsFacilityType.NotOperating)
        End Get
    End Property

    ''' <summary>
    ''' Rebuilt on every read from ProjectNames and OperatorName, so changes to the list show up
    ''' right away. The result is Nothing when the list is empty and OperatorName was never set.
    ''' </summary>
    Public ReadOnly Property ProjectDisplay() As String
        Get
            Return GetProjectDisplayTitle()
        End Get
    End Property

    ''' <summary>
    ''' Returned exactly as stored, with no XX fallback, so an unset value reads as Nothing, unlike
    ''' the numeric display properties.
    ''' </summary>
    Public Property PowerCompanyDisplay() As String
        Get
            Return _powerCompanyDisplay
        End Get
        Set(value As String)
            _powerCompanyDisplay = value
        End Set
    End Property

    ''' <summary>
    ''' Duplicate names each count. A ProjectNames field reassigned to Nothing would make this
    ''' throw.
    ''' </summary>
    Public ReadOnly Property ProjectCount() As Integer
        Get
            ' Counts project names, not distinct project ids.
            Return ProjectNames.Count
        End Get
    End Property


    ''' <summary>
    ''' Leaves every nullable figure as Nothing, so each numeric display reads XX. DataYear stays 0,
    ''' so the year and threshold read XXXX and XX.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal projectId As Integer)
        Me._projectId = projectId
    End Sub

    ''' <summary>
    ''' OperatorName set here becomes ProjectDisplay's fallback until a project name is added.
    ''' </summary>
    Public Sub New(ByVal projectId As Integer, ByVal operatorName As String)
        Me._projectId = projectId
        Me._operatorName = operatorName
    End Sub

    ''' <summary>
    ''' projectKey fills ProjectIdentifier.
    ''' </summary>
    Public Sub New(ByVal projectId As Integer, projectKey As Integer, ByVal operatorName As String, website As String, projectSpecificUrl As String)
        Me._projectId = projectId
        ' Assigning the Integer stores a value, so after this constructor ProjectIdentifier
        ' returns projectKey even when projectKey is 0.
        Me._projectIdentifier = projectKey
        Me._operatorName = operatorName
        Me._website = website
        Me._projectSpecificUrl = projectSpecificUrl
    End Sub

    ''' <summary>
    ''' Starts from OperatorName and replaces it only when ProjectNames has entries. Each entry goes
    ''' through ToString, so a Nothing entry in the list throws NullReferenceException when the
    ''' title is read.
    ''' </summary>
    Private Function GetProjectDisplayTitle() As String
        ' One name is shown alone and two are joined by " & ". Three or more are
        ' comma-separated with " & " before the last, e.g. A, B & C.
        Dim projectTitle As String = OperatorName
        ' With an empty list the title stays OperatorName.
        If ProjectNames.Count > 0 Then
            If ProjectNames.Count = 1 Then
                projectTitle = ProjectNames(0).ToString()
            ElseIf ProjectNames.Count = 2 Then
                projectTitle = String.Format("{0} & {1}", ProjectNames(0).ToString(), ProjectNames(1).ToString())
            Else
                Dim combinedProjectNames As StringBuilder = New StringBuilder()
                combinedProjectNames.Append(ProjectNames(0).ToString())
                ' Covers only the middle names. The first and last are appended outside the
                ' loop.
                For i = 1 To ProjectNames.Count - 2
                    combinedProjectNames.Append(", ")
                    combinedProjectNames.Append(ProjectNames(i).ToString())
                Next
                ' Traced with four names A, B, C, D: the loop runs for i = 1 and 2 and appends ",
                ' B" and ", C". This step then adds " & D", giving "A, B, C & D". With three names
                ' the loop runs once.
                combinedProjectNames.Append(" & ")
                combinedProjectNames.Append(ProjectNames(ProjectNames.Count - 1).ToString())
                projectTitle = combinedProjectNames.ToString()
            End If
        End If
        Return projectTitle
    End Function

    ''' <summary>
    ''' A plain enum equality test. It reads through the EmissionsReportingStatus property, so all
    ''' four flags follow whatever the setter last stored.
    ''' </summary>
    Private Function CompareEmissionsStatus(ByVal statusToMatch As EmissionsFacilityType) As Boolean
        Return (Me.EmissionsReportingStatus = statusToMatch)
    End Function

End Class
