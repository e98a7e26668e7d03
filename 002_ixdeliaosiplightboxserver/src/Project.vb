' ProjectInfo collects display data for one project: operator, names, production, emissions, water
' use, phases, yearly summaries and several lists of links. It derives text on each read.
' ProductionType normalises the casing of two known production values, ProjectDisplay joins the
' project names into a title, and LatestEmissionSummary formats total GHG emissions in megatonnes.
' Every list field starts as an empty list, so callers can add to it without a null check.
' CommunityAQHI pairs a station id with an index value and a label, all supplied through its only
' constructor.
Imports ixdelia.osip.data
Imports ixdelia.osip.data.OilSandsApi
Imports System.Text

Public Class ProjectInfo
    Private _operatorName As String
    Private _website As String
    Private _projectSpecificUrl As String
    Private _projectId As Integer
    Private _projectKey As Integer
    Private _production As String
    Private _barrels As Double
    Private _currentProductionYear As Integer
    Private _waterQualityValue As WaterUse
    Private _type As String
    Private _hasNPRI As Boolean = False
    Private _ercbFacilityNumber As String
    Private _emissionsYear As Integer
    ''' <summary>
    ''' Nullable, so "no emissions figure" stays distinct from zero; the emissions summary checks
    ''' HasValue.
    ''' </summary>
    Private _tonnesTotalGHGEmissions As Nullable(Of Double)
    ''' <summary>
    ''' Both lists start empty, but their setters accept any list, including Nothing, which would
    ''' replace the empty default.
    ''' </summary>
    Private _phaseStatuses As New List(Of String)
    Private _projectMessage As String
    Private _confidentialityExpiryDate As String
    Private _sharedDataProjectNames As New List(Of String)
    Private _isInSitu As Boolean = False
    ''' <summary>
    ''' The order of the names decides the order in which they appear in ProjectDisplay.
    ''' </summary>
    Public ProjectNames As New List(Of String)
    Public WaterActLicenseLinks As New List(Of DataLink)
    Public WaterActApprovalLinks As New List(Of DataLink)
    Public AERLinks As New List(Of DataLink)
    Public FEANLinks As New List(Of DataLink)
    Public CompleteEIALinks As New List(Of DataLink)
    Public InprogressEIALinks As New List(Of DataLink)
    Public NPRILinks As New List(Of DataLink)
    Public EPEAApprovalLinks As New List(Of DataLink)
    Public YearlySummaries As New List(Of YearlySummaryByProject)
    Public Phases As New List(Of Phase)
    Public LandReclamationValue As New LandReclamationValue()
    Public Property ProjectMessage() As String
        Get
            Return _projectMessage
        End Get
        Set(ByVal value As String)
            _projectMessage = value
        End Set
    End Property

    Public Property ConfidentialityExpiryDate() As String
        Get
            Return _confidentialityExpiryDate
        End Get
        Set(ByVal value As String)
            _confidentialityExpiryDate = value
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read from EmissionsYear and TonnesTotalGHGEmissions.
    ''' </summary>
    Public ReadOnly Property LatestEmissionSummary() As String
        Get
            Return GetLatestEmissionsSummary()
        End Get
    End Property

    Public Property EmissionsYear() As Integer
        Get
            Return _emissionsYear
        End Get
        Set(ByVal value As Integer)
            _emissionsYear = value
        End Set
    End Property

    Public Property TonnesTotalGHGEmissions() As Nullable(Of Double)
        Get
            Return _tonnesTotalGHGEmissions
        End Get
        Set(ByVal value As Nullable(Of Double))
            _tonnesTotalGHGEmissions = value
        End Set
    End Property

    Public Property Barrels() As Double
        Get
            Return _barrels
        End Get
        Set(ByVal value As Double)
            _barrels = value
        End Set
    End Property

    Public Property WaterQualityValue() As WaterUse
        Get
            Return _waterQualityValue
        End Get
        Set(ByVal value As WaterUse)
            _waterQualityValue = value
        End Set
    End Property

    Public Property SharedDataProjectNames() As List(Of String)
        Get
            Return _sharedDataProjectNames
        End Get
        Set(ByVal value As List(Of String))
            _sharedDataProjectNames = value
        End Set
    End Property

    Public Property PhaseStatuses() As List(Of String)
        Get
            Return _phaseStatuses
        End Get
        Set(ByVal value As List(Of String))
            _phaseStatuses = value
        End Set
    End Property

    Public Property Type() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            _type = value
        End Set
    End Property

    ' Facility number issued by ERCB
    Public Property ERCBFacilityIdentifier() As String
        Get
            Return _ercbFacilityNumber
        End Get
        Set(ByVal value As String)
            _ercbFacilityNumber = value
        End Set
    End Property

    Public Property CurrentProductionYear() As Integer
        Get
            Return _currentProductionYear
        End Get
        Set(ByVal value As Integer)
            _currentProductionYear = value
        End Set
    End Property

    ' Internal (unique) id of project stored in the OSIP data warehouse
    Public Property ProjectId() As Integer
        Get
            Return _projectId
        End Get
        Set(ByVal value As Integer)
            _projectId = value
        End Set
    End Property

    ' Unique key of project stored in the OSIP data warehouse
    Public Property ProjectKey() As Integer
        Get
            Return _projectKey
        End Get
        Set(ByVal value As Integer)
            _projectKey = value
        End Set
    End Property

    Public Property OperatorName() As String
        Get
            Return _operatorName
        End Get
        Set(ByVal value As String)
            _operatorName = value
        End Set
    End Property

    Public Property Website() As String
        Get
            Return _website
        End Get
        Set(ByVal value As String)
            _website = value
        End Set
    End Property

    Public Property ProjectSpecificURL() As String
        Get
            Return _projectSpecificUrl
        End Get
        Set(ByVal value As String)
            _projectSpecificUrl = value
        End Set
    End Property

    Public Property Production() As String
        Get
            Return _production
        End Get
        Set(ByVal value As String)
            _production = value
        End Set
    End Property

    Public Property HasNPRI() As Boolean
        Get
            Return _hasNPRI
        End Get
        Set(ByVal value As Boolean)
            _hasNPRI = value
        End Set
    End Property
    Public Property IsInSitu() As Boolean
        Get
            Return _isInSitu
        End Get
        Set(ByVal value As Boolean)
            _isInSitu = value
        End Set
    End Property

    ''' <summary>
    ''' Matching ignores case: "BITUMEN" gives "Bitumen" and "synthetic crude oil" gives "Synthetic
    ''' Crude Oil". Any other non-null value is returned unchanged, and Nothing gives an empty
    ''' string.
    ''' </summary>
    Public ReadOnly Property ProductionType() As String
        Get
            Dim value As String = String.Empty
            If _production IsNot Nothing AndAlso _production.ToLower = "bitumen" Then
                value = "Bitumen"
            ElseIf _production IsNot Nothing AndAlso _production.ToLower = "synthetic crude oil" Then
                value = "Synthetic Crude Oil"
            ElseIf _production IsNot Nothing Then
                value = _production
            End If

            Return value
        End Get
    End Property

    ''' <summary>
    ''' Recomputed on every read from ProjectNames, with OperatorName as the fallback.
    ''' </summary>
    Public ReadOnly Property ProjectDisplay() As String
        Get
            Return GetProjectDisplayTitle()
        End Get
    End Property

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Only the id is set; every other member keeps its initial value.
    ''' </summary>
    Public Sub New(ByVal projectId As Integer)
        Me._projectId = projectId
    End Sub

    ''' <summary>
    ''' The backing field m_Status is declared just below the property.
    ''' </summary>
    Public Property Status() As String
        Get
            Return m_Status
        End Get
        Set(ByVal value As String)
            m_Status = value
        End Set
    End Property
    Private m_Status As String
#Region "Private methods"

    ''' <summary>
    ''' With no project names the title is OperatorName, which can itself be Nothing. Otherwise the
    ''' names are joined: ["A"] gives "A", ["A", "B"] gives "A &amp; B", and ["A", "B", "C", "D"]
    ''' gives "A, B, C &amp; D".
    ''' </summary>
    Private Function GetProjectDisplayTitle() As String
        Dim displayTitle As String = Me.OperatorName

        If Me.ProjectNames.Count > 0 Then
            If Me.ProjectNames.Count = 1 Then
                displayTitle = Me.ProjectNames(0).ToString()

            ElseIf Me.ProjectNames.Count = 2 Then
                displayTitle = String.Format("{0} & {1}", Me.ProjectNames(0).ToString(), Me.ProjectNames(1).ToString())
            Else
                Dim sb As New StringBuilder()
                sb.Append(Me.ProjectNames(0).ToString())

                ' The loop covers only the middle names, indexes 1 to Count - 2. With three names
                ' it runs once and adds the second name, and the last name is appended after " &
                ' ".
                For index As Integer = 1 To Me.ProjectNames.Count - 2
                    sb.Append(", ")
                    sb.Append(Me.ProjectNames(index).ToString())
                Next

                sb.Append(" & ")
                sb.Append(Me.ProjectNames(Me.ProjectNames.Count - 1).ToString())
                displayTitle = sb.ToString()

            End If
        End If

        Return displayTitle
    End Function

    ''' <summary>
    ''' A summary is produced only when EmissionsYear is positive and a tonnage is present;
    ''' otherwise the fallback message is returned.
    ''' </summary>
    Private Function GetLatestEmissionsSummary() As String
        Dim value As String = "Emissions summary unavailable."

        If Me.EmissionsYear > 0 Then
            If Me.TonnesTotalGHGEmissions.HasValue Then
                ' Converts tonnes to megatonnes. The "###,###,##0" format then rounds to a whole
                ' number, so 2,600,000 tonnes shows as "3" and anything under 0.5 megatonnes shows
                ' as "0". The year is padded to four digits.
                Dim megatonnes As Double = Me.TonnesTotalGHGEmissions.Value / (1000 * 1000)
                value = String.Format("{0} Megatonnes total emissions ({1})", megatonnes.ToString("###,###,##0"), Me.EmissionsYear.ToString("0000"))
            End If
        End If

        Return value
    End Function

#End Region
End Class

Public Class CommunityAQHI

    Private _stationId As Integer
    Private _aqhiValue As String
    Private _label As String

    Public Property StationID() As Integer
        Get
            Return _stationId
        End Get
        Set(ByVal value As Integer)
            _stationId = value
        End Set
    End Property
    Public Property AQHIValue() As String
        Get
            Return _aqhiValue
        End Get
        Set(ByVal value As String)
            _aqhiValue = value
        End Set
    End Property
    ''' <summary>
    ''' ShowLabel returns the label passed to the constructor.
    ''' </summary>
    Public Property ShowLabel() As String
        Get
            Return _label
        End Get
        Set(ByVal value As String)
            _label = value
        End Set
    End Property
    ''' <summary>
    ''' This is the only constructor, so all three values must be supplied when the object is
    ''' created.
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal aqhiValue As String, ByVal label As String)
        _stationId = id
        _aqhiValue = aqhiValue
        _label = label
    End Sub
End Class
