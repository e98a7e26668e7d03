' Defines two client-side entity classes for a data service. Time is keyed by a Short Id in the
' "Times" set, and HistoryDays is keyed by an Integer Id in the "HistoryDays" set. Each class
' keeps its values in private fields behind properties. Every setter stores the value and then
' calls OnPropertyChanged, which raises INotifyPropertyChanged.PropertyChanged with the property's
' name so that bound UI or a collection learns of the change. The shared Create factory methods
' build an instance and fill its required values through those same setters, while Time also
' carries two related-entity collections that start empty.
Option Strict On
Option Explicit On


Namespace AQHI

    ''' <summary>
    ''' The data services client reads these two attributes. The key attribute names the Id
    ''' property, so Id's value is the entity's identity, and "Times" is the set this type belongs
    ''' to. Both strings must stay in step with the property name and the service's set name.
    ''' </summary>
    <System.Data.Services.Common.EntitySetAttribute("Times"),  _
     System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class Time
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Short
        
        ''' <summary>
        ''' HourOfDay12, HourOfDayAmPm, HourOfDay24, Minute, Time12Hour, Time24Hour and DayPart are
        ''' stored independently. Nothing in this class derives one from another or checks that they
        ''' agree, so whoever sets one must set the others to match.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _HourOfDay12 As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _HourOfDayAmPm As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _HourOfDay24 As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Minute As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Time12Hour As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Time24Hour As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _DayPart As String
        
        ''' <summary>
        ''' Starts as an empty collection created with no DataServiceContext and TrackingMode.None.
        ''' On a new instance the getter therefore returns a collection rather than Nothing, and
        ''' items added to it are not reported to any context.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CommunityMeasurements As Global.System.Data.Services.Client.DataServiceCollection(Of CommunityMeasurement) = New Global.System.Data.Services.Client.DataServiceCollection(Of CommunityMeasurement)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationMeasurements As Global.System.Data.Services.Client.DataServiceCollection(Of StationMeasurement) = New Global.System.Data.Services.Client.DataServiceCollection(Of StationMeasurement)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        '''<summary>
        '''Create a new Time object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateTime(ByVal ID As Short, ByVal hourOfDay12 As Integer, ByVal hourOfDayAmPm As String, ByVal hourOfDay24 As Integer, ByVal minute As Integer, ByVal time12Hour As String, ByVal time24Hour As String, ByVal dayPart As String) As Time
            ' Each assignment below goes through a property setter, so PropertyChanged is raised
            ' eight times. No handler can be attached yet to this brand-new local object, so those
            ' calls do nothing. Both measurement collections keep their empty defaults.
            Dim _Time As Time = New Time()
            _Time.Id = ID
            _Time.HourOfDay12 = hourOfDay12
            _Time.HourOfDayAmPm = hourOfDayAmPm
            _Time.HourOfDay24 = hourOfDay24
            _Time.Minute = minute
            _Time.Time12Hour = time12Hour
            _Time.Time24Hour = time24Hour
            _Time.DayPart = dayPart
            Return _Time
        End Function
        
        '''<summary>
        '''There are no comments for Property Id in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Short
            Get
                Return Me._Id
            End Get
            Set
                ' Every setter in these classes raises PropertyChanged unconditionally, even when
                ' the new value equals the old one. The string passed must match the property name
                ' exactly, or listeners receive a name that matches no property.
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property HourOfDay12 in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property HourOfDay12() As Integer
            Get
                Return Me._HourOfDay12
            End Get
            Set
                ' The value is accepted as is; no range is enforced here, so a value such as 0 or
                ' 13 is stored and reported like any other.
                Me._HourOfDay12 = value
                Me.OnPropertyChanged("HourOfDay12")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property HourOfDayAmPm in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property HourOfDayAmPm() As String
            Get
                Return Me._HourOfDayAmPm
            End Get
            Set
                Me._HourOfDayAmPm = value
                Me.OnPropertyChanged("HourOfDayAmPm")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property HourOfDay24 in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property HourOfDay24() As Integer
            Get
                Return Me._HourOfDay24
            End Get
            Set
                Me._HourOfDay24 = value
                Me.OnPropertyChanged("HourOfDay24")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Minute in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Minute() As Integer
            Get
                Return Me._Minute
            End Get
            Set
                ' Minute is stored without validation, and a value of 75 would not roll over into
                ' the hour fields.
                Me._Minute = value
                Me.OnPropertyChanged("Minute")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Time12Hour in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Time12Hour() As String
            Get
                Return Me._Time12Hour
            End Get
            Set
                ' The text forms are plain strings set separately from the numeric hour and minute
                ' fields, so changing HourOfDay24 does not refresh Time12Hour or Time24Hour.
                Me._Time12Hour = value
                Me.OnPropertyChanged("Time12Hour")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Time24Hour in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Time24Hour() As String
            Get
                Return Me._Time24Hour
            End Get
            Set
                Me._Time24Hour = value
                Me.OnPropertyChanged("Time24Hour")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property DayPart in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property DayPart() As String
            Get
                Return Me._DayPart
            End Get
            Set
                Me._DayPart = value
                Me.OnPropertyChanged("DayPart")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for CommunityMeasurements in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CommunityMeasurements() As Global.System.Data.Services.Client.DataServiceCollection(Of CommunityMeasurement)
            Get
                Return Me._CommunityMeasurements
            End Get
            Set
                ' Replacing the collection swaps the reference. Assigning Nothing is allowed, and
                ' afterwards the getter returns Nothing instead of the empty default, so readers
                ' cannot assume non-null once a caller has set this.
                Me._CommunityMeasurements = value
                Me.OnPropertyChanged("CommunityMeasurements")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for StationMeasurements in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationMeasurements() As Global.System.Data.Services.Client.DataServiceCollection(Of StationMeasurement)
            Get
                Return Me._StationMeasurements
            End Get
            Set
                ' As with CommunityMeasurements, the setter replaces the whole collection and
                ' raises PropertyChanged once; changes to individual items are not reported
                ' through this event.
                Me._StationMeasurements = value
                Me.OnPropertyChanged("StationMeasurements")
            End Set
        End Property
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is the hidden delegate field Visual Basic creates for the
            ' PropertyChanged event. Checking it first means the event arguments are only built
            ' when at least one handler is attached.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''There are no comments for HistoryDays in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("HistoryDays"),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
    Public Class HistoryDays
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' HistoryDays is a separate entity keyed by this Integer Id. It has no related-entity
        ''' collections and shares only the change-notification pattern with Time.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Days As Integer
        
        ''' <summary>
        ''' MaxDate and MinDate are non-nullable Date values. Until they are set they hold Date's
        ''' default, midnight on 1 January of year 1, and CreateHistoryDays does not set them.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MaxDate As Date
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MinDate As Date
        
        '''<summary>
        '''Create a new HistoryDays object.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateHistoryDays(ByVal ID As Integer, ByVal days As Integer) As HistoryDays
            ' Only Id and Days are required here. The two dates keep their defaults until a caller
            ' assigns them through the properties.
            Dim _HistoryDays As HistoryDays = New HistoryDays()
            _HistoryDays.Id = ID
            _HistoryDays.Days = days
            Return _HistoryDays
        End Function
        
        '''<summary>
        '''There are no comments for Property Id in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Days in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Days() As Integer
            Get
                Return Me._Days
            End Get
            Set
                ' Days is stored as given, with no check that it agrees with the span between
                ' MinDate and MaxDate.
                Me._Days = value
                Me.OnPropertyChanged("Days")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property MaxDate in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MaxDate() As Date
            Get
                Return Me._MaxDate
            End Get
            Set
                Me._MaxDate = value
                Me.OnPropertyChanged("MaxDate")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property MinDate in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MinDate() As Date
            Get
                Return Me._MinDate
            End Get
            Set
                Me._MinDate = value
                Me.OnPropertyChanged("MinDate")
            End Set
        End Property
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' This is the same guard as in Time. Because OnPropertyChanged is Protected
            ' Overridable, a subclass can override it to react to every property change in one
            ' place.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
    End Class
    
End Namespace
