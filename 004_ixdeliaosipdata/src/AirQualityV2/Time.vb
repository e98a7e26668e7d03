' Represents one time-of-day entity of the data service, keyed by a Short Id. It holds the hour in
' 12- and 24-hour form, a minute, two formatted time strings, an AM/PM string and a day-part
' string, plus two collections of related measurements. The factory fills every primitive property
' in one call. Each instance starts with its own two empty collections, which can be replaced but
' never set to Nothing. No member checks that the hour, minute and string forms agree with one
' another.
Namespace AirQualityV2
''' <summary>
''' Id is the key the data-service client uses to track entity identity, and this string must match
''' the property name.
''' </summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
Public Class Time
    
    #Region "Primitive Properties"
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Overloads Shared Function CreateTime(ByVal ID As Short, ByVal hourOfDay12 As Integer, ByVal hourOfDayAmPm As String, ByVal hourOfDay24 As Integer, ByVal minute As Integer, ByVal time12Hour As String, ByVal time24Hour As String, ByVal dayPart As String) As Time
        Dim time As New Time()
        time.Id = ID
        time.HourOfDay12 = hourOfDay12
        time.HourOfDayAmPm = hourOfDayAmPm
        time.HourOfDay24 = hourOfDay24
        time.Minute = minute
        time.Time12Hour = time12Hour
        time.Time24Hour = time24Hour
        time.DayPart = dayPart
        Return time
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Id() As Short
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Id As Short
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property HourOfDay12() As Integer
        Get
            Return Me._HourOfDay12
        End Get
        Set
            Me._HourOfDay12 = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _HourOfDay12 As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property HourOfDayAmPm() As String
        Get
            Return Me._HourOfDayAmPm
        End Get
        Set
            Me._HourOfDayAmPm = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _HourOfDayAmPm As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property HourOfDay24() As Integer
        Get
            Return Me._HourOfDay24
        End Get
        Set
            Me._HourOfDay24 = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _HourOfDay24 As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Minute() As Integer
        Get
            Return Me._Minute
        End Get
        Set
            Me._Minute = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Minute As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Time12Hour() As String
        Get
            Return Me._Time12Hour
        End Get
        Set
            Me._Time12Hour = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Time12Hour As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Time24Hour() As String
        Get
            Return Me._Time24Hour
        End Get
        Set
            Me._Time24Hour = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Time24Hour As String
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property DayPart() As String
        Get
            Return Me._DayPart
        End Get
        Set
            Me._DayPart = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _DayPart As String
    
    #End Region
    #Region "Navigation Properties"
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property CommunityMeasurements() As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
        Get
            Return Me._CommunityMeasurements
        End Get
        Set
            ' A Nothing assignment is dropped silently and the old collection kept. A non-null
            ' value replaces the reference, so later changes to the caller's collection also show
            ' here.
            If (Not (value) Is Nothing) Then
                Me._CommunityMeasurements = value
            End If
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _CommunityMeasurements As Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of CommunityMeasurement)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property StationMeasurements() As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)
        Get
            Return Me._StationMeasurements
        End Get
        Set
            ' Same guard as for CommunityMeasurements: assigning Nothing leaves the current
            ' collection in place.
            If (Not (value) Is Nothing) Then
                Me._StationMeasurements = value
            End If
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _StationMeasurements As Global.System.Collections.ObjectModel.Collection(Of StationMeasurement) = New Global.System.Collections.ObjectModel.Collection(Of StationMeasurement)
    
    #End Region
End Class
End Namespace
