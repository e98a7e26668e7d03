Imports System

Namespace AirQualityV2
''' <summary>
''' Keyed by Id, like Parameter and Station.
''' </summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>
Public Class StationMeasurement
    ''' <summary>
    ''' Only Id, StationName and ParameterName are set. Every nullable value and every link starts
    ''' as Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Shared Function CreateStationMeasurement(ID As Integer, stationName As String, parameterName As String) As StationMeasurement
        ' The With block runs after the parameterless constructor, so each of the three values
        ' goes through its property setter. No argument is checked, so Nothing names and an Id of
        ' 0 are accepted as given.
        Return New StationMeasurement() With {.Id = ID, .StationName = stationName, .ParameterName = parameterName}
    End Function

    ''' <summary>
    ''' This is the key that the class attribute names. Because it is a plain Integer, an instance
    ''' built without the factory has an Id of 0, not Nothing.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(value As Integer)
            Me._Id = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Id As Integer

    ''' <summary>
    ''' StationName and ParameterName are plain text kept beside the Station and Parameter links.
    ''' Setting either side never updates the other.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property StationName() As String
        Get
            Return Me._StationName
        End Get
        Set(value As String)
            Me._StationName = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _StationName As String

    ''' <summary>
    ''' Nothing compares this text with the Parameter link below, so the two can disagree without
    ''' any error.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property ParameterName() As String
        Get
            Return Me._ParameterName
        End Get
        Set(value As String)
            Me._ParameterName = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _ParameterName As String

    ''' <summary>
    ''' This is plain text kept beside the DeterminedByParameter link. Like the other name and link
    ''' pairs, setting one side leaves the other unchanged.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property DeterminantParameterName() As String
        Get
            Return Me._DeterminantParameterName
        End Get
        Set(value As String)
            Me._DeterminantParameterName = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _DeterminantParameterName As String

    ''' <summary>
    ''' Unbracketed Date here is the Visual Basic keyword, so this is a nullable System.DateTime.
    ''' The [Date] property below is different: it links to the Date entity.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property ReadingDate() As Global.System.Nullable(Of Date)
        Get
            ' The getter returns a Nullable with HasValue False until a date is assigned. Callers
            ' must test HasValue before reading .Value, or the read throws
            ' InvalidOperationException.
            Return Me._ReadingDate
        End Get
        Set(value As Global.System.Nullable(Of Date))
            Me._ReadingDate = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _ReadingDate As Global.System.Nullable(Of Date)

    ''' <summary>
    ''' Nothing means no reading, which is distinct from a reading of zero.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Value() As Global.System.Nullable(Of Decimal)
        Get
            ' The property is named Value, and the Nullable it returns also has a .Value member.
            ' So code such as m.Value.Value reads the decimal, and that inner read throws when no
            ' reading is present.
            Return Me._Value
        End Get
        Set(value As Global.System.Nullable(Of Decimal))
            ' Visual Basic ignores case, so the setter parameter value hides the property Value
            ' here. This line stores the incoming argument and does not call the property again.
            Me._Value = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Value As Global.System.Nullable(Of Decimal)

    ''' <summary>
    ''' Any string or Nothing is accepted. The class keeps no list of allowed statuses and does not
    ''' link this text to Value.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property AQHIStatus() As String
        Get
            Return Me._AQHIStatus
        End Get
        Set(value As String)
            Me._AQHIStatus = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _AQHIStatus As String

    ''' <summary>
    ''' Link properties stay Nothing until expanded or loaded. Assigning one changes only the local
    ''' object, and the setter alone sends no link change to the service.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Parameter() As Parameter
        Get
            Return Me._Parameter
        End Get
        Set(value As Parameter)
            Me._Parameter = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Parameter As Parameter

    ''' <summary>
    ''' The brackets escape the identifier, so the property can share the name Station with its
    ''' type. Both StationName and this link must be set if they are meant to match.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property [Station]() As Station
        Get
            Return Me._Station
        End Get
        Set(value As Station)
            Me._Station = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Station As Station

    ''' <summary>
    ''' Unlike Station and Parameter, Zone has no plain-text name beside it, so its object must be
    ''' loaded before its data can be read.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Zone() As Zone
        Get
            Return Me._Zone
        End Get
        Set(value As Zone)
            Me._Zone = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Zone As Zone

    ''' <summary>
    ''' This is a second, independent link of type Parameter. It may point at the same Parameter
    ''' object as the Parameter property or at a different one, and assigning either never changes
    ''' the other.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property DeterminedByParameter() As Parameter
        Get
            Return Me._DeterminedByParameter
        End Get
        Set(value As Parameter)
            Me._DeterminedByParameter = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _DeterminedByParameter As Parameter

    ''' <summary>
    ''' Both the property type and the field type below need the brackets. Without them, Date would
    ''' resolve to System.DateTime and the link to the Date entity would be lost.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property [Date]() As [Date]
        Get
            Return Me._Date
        End Get
        Set(value As [Date])
            Me._Date = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Date As [Date]

    ''' <summary>
    ''' ReadingDate already holds a full date and time. The Date and Time links are separate
    ''' objects, and no code here keeps them in step with ReadingDate.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Public Property Time() As Time
        Get
            Return Me._Time
        End Get
        Set(value As Time)
            Me._Time = value
        End Set
    End Property

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
    Private _Time As Time

End Class
End Namespace
