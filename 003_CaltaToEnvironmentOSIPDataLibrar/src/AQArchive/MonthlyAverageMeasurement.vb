' Describes a monthly-average measurement entry as read from a WCF Data Services feed. It is keyed
' by an integer and carries the averaged Value, the Count behind it, the month and year, and the
' station, parameter and collection-method names. Beside those name strings it holds navigation
' references to the related Station, Parameter and CollectionMethod entities; the names and the
' references are separate fields, and nothing here copies one into the other. Each setter stores
' its value and then notifies through OnPropertyChanged. CreateMonthlyAverageMeasurement fills the
' six values it takes and leaves the month, year and navigation fields at their defaults.
Namespace AQArchive
  
    ''' <summary>
    ''' The entity set name binds this class to the MonthlyAverageMeasurements feed, and Key
    ''' addresses one entry. The mappings place Value in the Atom title, StationName in the author
    ''' name and ParameterName in the summary, each as plain text. Because of the final True, each
    ''' value is also kept in the entry content.
    ''' </summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("MonthlyAverageMeasurements"), _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Value", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("StationName", Global.System.Data.Services.Common.SyndicationItemProperty.AuthorName, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("ParameterName", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("Key")> _
    Public Class MonthlyAverageMeasurement
        
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        #Region "Primitive Properties"
        
        ''' <summary>
        ''' Key is the data-service key, so it identifies the entry in requests and updates. As a
        ''' non-nullable Integer it reads 0 until assigned.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        ''' <summary>
        ''' Value is a Decimal, so it carries no binary floating-point rounding. Because of the
        ''' class mapping, it is also written into the Atom title as text.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set
                Me._Value = value
                Me.OnPropertyChanged("Value")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Value As Decimal
        
        ''' <summary>
        ''' Count is a Short, so it holds only -32768 to 32767; a larger number cannot be
        ''' represented in this property.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Count() As Short
            Get
                Return Me._Count
            End Get
            Set
                Me._Count = value
                Me.OnPropertyChanged("Count")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Count As Short
        
        ''' <summary>
        ''' MonthNumber and Year are nullable, so Nothing means no value was supplied. The factory
        ''' method never sets either of them, so both are Nothing on an object it builds.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property MonthNumber() As Global.System.Nullable(Of Integer)
            Get
                Return Me._MonthNumber
            End Get
            Set
                Me._MonthNumber = value
                Me.OnPropertyChanged("MonthNumber")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _MonthNumber As Global.System.Nullable(Of Integer)
        
        ''' <summary>
        ''' Month is a string held apart from MonthNumber, and no code here keeps the two
        ''' consistent. A caller that changes one must update the other itself.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Month() As String
            Get
                Return Me._Month
            End Get
            Set
                Me._Month = value
                Me.OnPropertyChanged("Month")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Month As String
        
        ''' <summary>
        ''' StationName is a plain-text name that also feeds the Atom author element. It is neither
        ''' read from nor written to the Station navigation property, so the two can disagree.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set
                Me._StationName = value
                Me.OnPropertyChanged("StationName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationName As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set
                Me._ParameterName = value
                Me.OnPropertyChanged("ParameterName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ParameterName As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethodName() As String
            Get
                Return Me._CollectionMethodName
            End Get
            Set
                Me._CollectionMethodName = value
                Me.OnPropertyChanged("CollectionMethodName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethodName As String
        
        ''' <summary>
        ''' Year has no range check, so any Integer or Nothing is accepted.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Year() As Global.System.Nullable(Of Integer)
            Get
                Return Me._Year
            End Get
            Set
                Me._Year = value
                Me.OnPropertyChanged("Year")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Year As Global.System.Nullable(Of Integer)
        
        #End Region
        
        #Region "Navigation Properties"
        
        ''' <summary>
        ''' Navigation references default to Nothing because the class declares no constructor that
        ''' fills them. They hold related entities only after a caller sets them or the client loads
        ''' them. Setting CollectionMethod does not change CollectionMethodName.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CollectionMethod() As CollectionMethod
            Get
                Return Me._CollectionMethod
            End Get
            Set
                Me._CollectionMethod = value
                Me.OnPropertyChanged("CollectionMethod")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethod As CollectionMethod
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Station() As Station
            Get
                Return Me._Station
            End Get
            Set
                Me._Station = value
                Me.OnPropertyChanged("Station")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Station As Station
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set
                Me._Parameter = value
                Me.OnPropertyChanged("Parameter")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameter As Parameter
        
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The check on the hidden PropertyChangedEvent field skips building event arguments when
        ''' no handler is attached. Because the method is Overridable, a derived class can intercept
        ''' every property notification.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
        
        #End Region
        
        #Region "Factory Method"
        
        ''' <summary>
        ''' Values go through the setters in argument order, so each one raises PropertyChanged,
        ''' though a new object has no handlers yet. For example, key 5, value 12.5 and count 30
        ''' give an object whose Key, Value and Count read 5, 12.5 and 30. On that object
        ''' MonthNumber, Year, Month and the three navigation properties stay Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateMonthlyAverageMeasurement(ByVal key As Integer, ByVal value As Decimal, ByVal count As Short, ByVal stationName As String, ByVal parameterName As String, ByVal collectionMethodName As String) As MonthlyAverageMeasurement
            Dim monthlyAverageMeasurement As MonthlyAverageMeasurement = New MonthlyAverageMeasurement()
            monthlyAverageMeasurement.Key = key
            monthlyAverageMeasurement.Value = value
            monthlyAverageMeasurement.Count = count
            monthlyAverageMeasurement.StationName = stationName
            monthlyAverageMeasurement.ParameterName = parameterName
            monthlyAverageMeasurement.CollectionMethodName = collectionMethodName
            Return monthlyAverageMeasurement
        End Function
        
        #End Region
        
    End Class
End Namespace
