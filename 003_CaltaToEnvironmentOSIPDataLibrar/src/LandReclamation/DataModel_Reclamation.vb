Imports System
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.Xml.Serialization
Namespace LandReclamation

    ''' <summary>
    ''' Land Reclamation Value Type
    ''' </summary>
    <Serializable(),  _
         DataServiceKeyAttribute("TypeKey")>  _
    Public Class ReclamationValueType
        
        '''<summary>
        '''Create a new ReclamationValueType object.
        '''</summary>
        '''<param name="typeKey">Initial value of TypeKey.</param>
        '''<param name="name">Initial value of Name.</param>
        '''<param name="description">Initial value of Description.</param>
        '''<param name="shortName">Initial value of ShortName.</param>
        '''<param name="unit">Initial value of Unit.</param>
        Public Shared Function CreateReclamationValueType(typeKey As Integer, name As String, description As String, shortName As String, unit As String) As ReclamationValueType
            ' Historical is not a parameter and stays Nothing, which is neither true nor false.
            ' ReclamationValues starts as an empty collection.
            Dim newValueType As New ReclamationValueType()
            newValueType.TypeKey = typeKey
            newValueType.Name = name
            newValueType.Description = description
            newValueType.ShortName = shortName
            newValueType.Unit = unit
            Return newValueType
        End Function
        
        ''' <summary>
        ''' Type Key of this Reclamation Value Type. uniquely identifies this type record
        ''' </summary>
        Public Property TypeKey As Integer
        
        ''' <summary>
        ''' the name of this Reclamation Value Type
        ''' </summary>
        Public Property Name As String
        
        ''' <summary>
        ''' a description of this Reclamation Value Type
        ''' </summary>
        Public Property Description As String
        
        ''' <summary>
        ''' a short name for this Reclamation Value Type
        ''' </summary>
        Public Property ShortName As String
        
        ''' <summary>
        ''' unit for the Reclamation Value Type. Used when displaying in the Web user interface
        ''' </summary>
        Public Property Unit As String
        
        ''' <summary>
        ''' true if this item is no longer used. Used when displaying in the Web user interface
        ''' </summary>
        Public Property Historical As Nullable(Of Boolean)
        
        ''' <summary>
        ''' Starts as an empty collection rather than Nothing, so a newly created value type already
        ''' has zero reclamation values. Only the setter guard below keeps it from becoming Nothing
        ''' later.
        ''' </summary>
        Private _ReclamationValues As Collection(Of ReclamationValue) = New Collection(Of ReclamationValue)()
        
        ''' <summary>
        ''' Collection of Reclamation Data with this Type Key
        ''' </summary>
        Public Property ReclamationValues As Collection(Of ReclamationValue)
            Get
                Return _ReclamationValues
            End Get
            Set(value As Collection(Of ReclamationValue))
                ' Assigning Nothing is ignored and the current collection is kept, so
                ' ReclamationValues never returns Nothing and callers can add items without a null
                ' check. Assigning Nothing does not clear the values. A non-null collection is
                ' stored as the same reference, not copied, so later changes to the caller's
                ' collection show up here.
                If value IsNot Nothing Then
                    _ReclamationValues = value
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Land Reclamation Value
    ''' </summary>
    <Serializable(),  _
     DataServiceKeyAttribute("TypeKey","ProjectKey","ReportYear")>  _
    Public Class ReclamationValue
        
        '''<summary>
        '''Create a new ReclamationValue object.
        '''</summary>
        '''<param name="reportYear">Initial value of ReportYear.</param>
        '''<param name="typeKey">Initial value of TypeKey.</param>
        '''<param name="projectKey">Initial value of ProjectKey.</param>
        '''<param name="value">Initial value of Value.</param>
        Public Shared Function CreateReclamationValue(reportYear As Integer, typeKey As Integer, projectKey As Integer, value As Decimal) As ReclamationValue
            ' Only the key fields and Value are set here. Project and ReclamationValueType stay
            ' Nothing. Setting Project or ReclamationValueType later does not change ProjectKey or
            ' TypeKey, so the key fields and the navigation properties must be kept consistent by
            ' the caller.
            Dim newValue As New ReclamationValue()
            ' The parameter order (year, type, project) differs from the key order (TypeKey,
            ' ProjectKey, ReportYear), and all three are Integer, so a swapped argument still
            ' compiles. For example, CreateReclamationValue(2010, 3, 17, 1.5D) gives ReportYear
            ' 2010, TypeKey 3, ProjectKey 17 and Value 1.5.
            newValue.ReportYear = reportYear
            newValue.TypeKey = typeKey
            newValue.ProjectKey = projectKey
            newValue.Value = value
            Return newValue
        End Function
        
        ''' <summary>
        ''' Year of this Reclamation Data
        ''' </summary>
        Public Property ReportYear As Integer
        
        ''' <summary>
        ''' Type Key of this Reclamation Data
        ''' </summary>
        Public Property TypeKey As Integer
        
        ''' <summary>
        ''' Project Key of this Reclamation Data
        ''' </summary>
        Public Property ProjectKey As Integer
        
        ''' <summary>
        ''' Reclamation Value
        ''' </summary>
        Public Property Value As Decimal
        
        ''' <summary>
        ''' Project for this Reclamation Data
        ''' </summary>
        Public Property Project As Project
        
        ''' <summary>
        ''' Reclamation Value Type for this Reclamation Data
        ''' </summary>
        Public Property ReclamationValueType As ReclamationValueType
    End Class
    
    ''' <summary>
    ''' Land Reclamation Summary 
    ''' </summary>
    <Serializable(),  _
     DataServiceKeyAttribute("ProjectKey","ReportYear")>  _
    Public Class ReclamationSummary
        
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
        Public Shared Function CreateReclamationSummary(reportYear As Integer, projectKey As Integer, projectName As String, companyName As String, projectShortName As String, projectHistoricalName As String, facilityName As String, dataStartYear As Integer) As ReclamationSummary
            ' Only the key, the naming fields and DataStartYear are set here. Every measurement,
            ' from AgeOfReclamation to Certified, stays Nothing, which means no figure rather than
            ' zero. Project also stays Nothing. The key is ProjectKey with ReportYear, so there is
            ' one summary per project per year.
            Dim newSummary As New ReclamationSummary()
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
        
        ''' <summary>
        ''' Year of this Reclamation Data
        ''' </summary>
        Public Property ReportYear As Integer
        
        ''' <summary>
        ''' Project Key of this Reclamation Data
        ''' </summary>
        Public Property ProjectKey As Integer
        
        ''' <summary>
        ''' Name of Project
        ''' </summary>
        Public Property ProjectName As String
        
        ''' <summary>
        ''' Name of Company
        ''' </summary>
        Public Property CompanyName As String
        
        ''' <summary>
        ''' Shortened Name of Project
        ''' </summary>
        Public Property ProjectShortName As String
        
        ''' <summary>
        ''' Historical Name of Project
        ''' </summary>
        Public Property ProjectHistoricalName As String
        
        ''' <summary>
        ''' Name of main facility within Project
        ''' </summary>
        Public Property FacilityName As String
        
        ''' <summary>
        ''' First Year of this Projects Reclamation data
        ''' </summary>
        Public Property DataStartYear As Integer
        
        ''' <summary>
        ''' Age of Reclamation
        ''' </summary>
        Public Property AgeOfReclamation As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Hectares Considered Permantly Reclaimed
        ''' </summary>
        Public Property HectaresConsideredPermantlyReclaimed As Nullable(Of Decimal)
        
        ''' <summary>
        ''' EPEA Footprint
        ''' </summary>
        Public Property EPEAFootprint As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Mine Footprint
        ''' </summary>
        Public Property MineFootprint As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Plant Footprint
        ''' </summary>
        Public Property PlantFootprint As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Total Footprint Cleared
        ''' </summary>
        Public Property TotalFootprint As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Cleared
        ''' </summary>
        Public Property Cleared As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Disturbed Mine/Plant
        ''' </summary>
        Public Property DisturbedMinePlant As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Ready For Reclamation
        ''' </summary>
        Public Property ReadyForReclamation As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Soils Placed
        ''' </summary>
        Public Property SoilsPlaced As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Permanent Rec: Terrestrial
        ''' </summary>
        Public Property PermanentRecTerrestrial As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Permanent Rec: Wetlands/Aquatics
        ''' </summary>
        Public Property PermanentRecWetlandsAquatics As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Temporary Rec: Terrestrial
        ''' </summary>
        Public Property TemporaryRecTerrestrial As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Certified
        ''' </summary>
        Public Property Certified As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Project for this Reclamation Data
        ''' </summary>
        Public Property Project As Project
    End Class
    
    ''' <summary>
    ''' Land Reclamation Historical Summary
    ''' </summary>
    <Serializable(),  _
     DataServiceKeyAttribute("ProjectKey","ReportYear")>  _
    Public Class HistoricalReclamationSummary
        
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
        Public Shared Function CreateHistoricalReclamationSummary(reportYear As Integer, projectKey As Integer, projectName As String, companyName As String, projectShortName As String, projectHistoricalName As String, facilityName As String, dataStartYear As Integer) As HistoricalReclamationSummary
            ' Only the key, the naming fields and DataStartYear are set here. Disturbed through
            ' NetDisturbed all stay Nothing, meaning no figure rather than zero, and Project stays
            ' Nothing. The parameter list matches CreateReclamationSummary, so the two factories
            ' can be called the same way.
            Dim newSummary As New HistoricalReclamationSummary()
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
        
        ''' <summary>
        ''' Year of this Reclamation Data
        ''' </summary>
        Public Property ReportYear As Integer
        
        ''' <summary>
        ''' Project Key of this Reclamation Data
        ''' </summary>
        Public Property ProjectKey As Integer
        
        ''' <summary>
        ''' Name of Project
        ''' </summary>
        Public Property ProjectName As String
        
        ''' <summary>
        ''' Name of Company
        ''' </summary>
        Public Property CompanyName As String
        
        ''' <summary>
        ''' Shortened Name of Project
        ''' </summary>
        Public Property ProjectShortName As String
        
        ''' <summary>
        ''' Historical Name of Project
        ''' </summary>
        Public Property ProjectHistoricalName As String
        
        ''' <summary>
        ''' Name of main facility within Project
        ''' </summary>
        Public Property FacilityName As String
        
        ''' <summary>
        ''' First Year of this Projects Reclamation data
        ''' </summary>
        Public Property DataStartYear As Integer
        
        ''' <summary>
        ''' Disturbed
        ''' </summary>
        Public Property Disturbed As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Reclaimed
        ''' </summary>
        Public Property Reclaimed As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Certified
        ''' </summary>
        Public Property Certified As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Active
        ''' </summary>
        Public Property Active As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Percent Reclaimed
        ''' </summary>
        Public Property PercentReclaimed As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Annual Reclaimed
        ''' </summary>
        Public Property AnnualReclaimed As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Annual Disturbed
        ''' </summary>
        Public Property AnnualDisturbed As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Net Disturbed
        ''' </summary>
        Public Property NetDisturbed As Nullable(Of Decimal)
        
        ''' <summary>
        ''' Project for this Reclamation Data
        ''' </summary>
        Public Property Project As Project
    End Class

    ''' <summary>
    ''' Land Reclamation Cumulative Security Fund Contribution
    ''' </summary>
    <Serializable(),  _
     DataServiceKeyAttribute("Year","ProjectGroupKey")>  _
    Public Class CumulativeSecurityFundContribution
        
        '''<summary>
        '''Create a new CumulativeSecurityFundContribution object.
        '''</summary>
        '''<param name="year">Initial value of Year.</param>
        '''<param name="value">Initial value of Value.</param>
        '''<param name="projectGroupKey">Initial value of ProjectGroupKey.</param>
        Public Shared Function CreateCumulativeSecurityFundContribution(year As Integer, value As Decimal, projectGroupKey As Integer) As CumulativeSecurityFundContribution
            ' The key is Year together with ProjectGroupKey, so a group holds at most one
            ' cumulative contribution per year. ProjectGroup stays Nothing, and setting it later
            ' does not change ProjectGroupKey.
            Dim newContribution As New CumulativeSecurityFundContribution()
            ' Value sits between the two key parameters. Year and ProjectGroupKey are both
            ' Integer, so they can be swapped without a compile error. For example,
            ' CreateCumulativeSecurityFundContribution(2012, 250000D, 4) gives Year 2012, Value
            ' 250000 and ProjectGroupKey 4.
            newContribution.Year = year
            newContribution.Value = value
            newContribution.ProjectGroupKey = projectGroupKey
            Return newContribution
        End Function
        
        ''' <summary>
        ''' Year of this Cumulative Security Fund Contribution
        ''' </summary>
        Public Property Year As Integer
        
        ''' <summary>
        ''' Value of this Cumulative Security Fund Contribution
        ''' </summary>
        Public Property Value As Decimal
        
        ''' <summary>
        ''' Project Group Key for this Cumulative Security Fund Contribution
        ''' </summary>
        Public Property ProjectGroupKey As Integer
        
        ''' <summary>
        ''' Project Group for this Cumulative Security Fund Contribution
        ''' </summary>
        Public Property ProjectGroup As ProjectGroup
    End Class
    
    ''' <summary>
    ''' Project Grouping
    ''' </summary>
    <Serializable(),  _
     DataServiceKeyAttribute("ProjectGroupKey","ProjectKey")>  _
    Public Class ProjectGrouping
        
        '''<summary>
        '''Create a new ProjectGrouping object.
        '''</summary>
        '''<param name="projectGroupKey">Initial value of ProjectGroupKey.</param>
        '''<param name="projectKey">Initial value of ProjectKey.</param>
        Public Shared Function CreateProjectGrouping(projectGroupKey As Integer, projectKey As Integer) As ProjectGrouping
            ' The key is the pair of group and project, so one project can belong to several
            ' groups. Two groupings with the same pair share one entity key. ProjectGroup and
            ' Project stay Nothing and are not tied to the two key fields.
            Dim newGrouping As New ProjectGrouping()
            newGrouping.ProjectGroupKey = projectGroupKey
            newGrouping.ProjectKey = projectKey
            Return newGrouping
        End Function
        
        ''' <summary>
        ''' Project Group Key of this Project Grouping
        ''' </summary>
        Public Property ProjectGroupKey As Integer
        
        ''' <summary>
        ''' Project that is within a ProjectGroup
        ''' </summary>
        Public Property ProjectKey As Integer
                
        ''' <summary>
        ''' Project Group for this Project Grouping
        ''' </summary>
        Public Property ProjectGroup As ProjectGroup
        
        ''' <summary>
        ''' Project for this Project Grouping
        ''' </summary>
        Public Property Project As Project
        
    End Class
    
    ''' <summary>
    ''' Project Group
    ''' </summary>
    <Serializable(),  _
     DataServiceKeyAttribute("ProjectGroupKey")>  _
    Public Class ProjectGroup
        
        '''<summary>
        '''Create a new ProjectGroup object.
        '''</summary>
        '''<param name="projectGroupKey">Initial value of ProjectGroupKey.</param>
        '''<param name="projectGroupName">Initial value of ProjectGroupName.</param>
        Public Shared Function CreateProjectGroup(projectGroupKey As Integer, projectGroupName As String) As ProjectGroup
            ' Only the key and name are set here. ProjectGroupings and
            ' CumulativeSecurityFundContribution are already empty collections from their field
            ' initializers.
            Dim newGroup As New ProjectGroup()
            newGroup.ProjectGroupKey = projectGroupKey
            newGroup.ProjectGroupName = projectGroupName
            Return newGroup
        End Function
        
        ''' <summary>
        ''' Project Group Key of this Project Group
        ''' </summary>
        Public Property ProjectGroupKey As Integer
        
        ''' <summary>
        ''' The name of this Project Group
        ''' </summary>
        Public Property ProjectGroupName As String
        
        ''' <summary>
        ''' Starts empty rather than Nothing, so a new group has zero groupings until items are
        ''' added or a collection is assigned.
        ''' </summary>
        Private _ProjectGroupings As Collection(Of ProjectGrouping) = New Collection(Of ProjectGrouping)()
        
        ''' <summary>
        ''' Starts empty rather than Nothing, so a new group has no contributions until items are
        ''' added or a collection is assigned.
        ''' </summary>
        Private _CumulativeSecurityFundContribution As Collection(Of CumulativeSecurityFundContribution) = New Collection(Of CumulativeSecurityFundContribution)()
        
        ''' <summary>
        ''' Collection of Project Groupings for this Project Group
        ''' </summary>
        Public Property ProjectGroupings As Collection(Of ProjectGrouping)
            Get
                Return _ProjectGroupings
            End Get
            Set(value As Collection(Of ProjectGrouping))
                ' Assigning Nothing is ignored and the current collection is kept, so
                ' ProjectGroupings never returns Nothing. To empty the groupings, call Clear on
                ' the collection instead. A non-null collection is stored as the same reference,
                ' so the caller and this group share it.
                If value IsNot Nothing Then
                    _ProjectGroupings = value
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Collection of Cumulative Security Fund Contributions for this Project Group
        ''' </summary>
        Public Property CumulativeSecurityFundContribution As Collection(Of CumulativeSecurityFundContribution)
            Get
                Return _CumulativeSecurityFundContribution
            End Get
            Set(value As Collection(Of CumulativeSecurityFundContribution))
                ' Assigning Nothing is ignored and the current collection is kept, so
                ' CumulativeSecurityFundContribution never returns Nothing. A non-null collection
                ' is stored as the same reference, so the caller and this group share it.
                If value IsNot Nothing Then
                    _CumulativeSecurityFundContribution = value
                End If
            End Set
        End Property
        
    End Class

End Namespace
