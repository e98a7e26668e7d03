Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.Data.Services.Client

Namespace AQArchive
    ''' <summary>
    ''' There are no comments for Parameter in the schema.
    ''' </summary>
    <EntitySet("Parameters")>
    <EntityPropertyMapping("Name", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, True)>
    <EntityPropertyMapping("ShortName", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, True)>
    <DataServiceKey("Key")>
    Public Class Parameter
        Inherits Object
        Implements INotifyPropertyChanged

#Region "Factory Method"

        ''' <summary>
        ''' Create a new Parameter object.
        ''' </summary>
        ''' <param name="key">Initial value of Key.</param>
        ''' <param name="ID">Initial value of ID.</param>
        ''' <param name="name">Initial value of Name.</param>
        ''' <param name="shortName">Initial value of ShortName.</param>
        ''' <param name="cASNumber">Initial value of CASNumber.</param>
        ''' <param name="unit">Initial value of Unit.</param>
        ''' <param name="unitShort">Initial value of UnitShort.</param>
        ''' <param name="minRangeValue">Initial value of MinRangeValue.</param>
        ''' <param name="maxRangeValue">Initial value of MaxRangeValue.</param>
        ''' <param name="variance">Initial value of Variance.</param>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Shared Function CreateParameter(ByVal key As Short, ByVal ID As String, ByVal name As String, ByVal shortName As String, ByVal cASNumber As String, ByVal unit As String, ByVal unitShort As String, ByVal minRangeValue As Decimal, ByVal maxRangeValue As Decimal, ByVal variance As Integer) As Parameter
            ' Unlike Exceedance, the factory covers every scalar property. The four collections
            ' are not passed in; each object already holds its own empty collection from the field
            ' initializers, so none of them is Nothing after this call. The argument ID is
            ' assigned to the property Id.
            Dim newParameter As New Parameter With {.Key = key, .Id = ID, .Name = name, .ShortName = shortName, .CASNumber = cASNumber, .Unit = unit, .UnitShort = unitShort, .MinRangeValue = minRangeValue, .MaxRangeValue = maxRangeValue, .Variance = variance}
            Return newParameter
        End Function

#End Region
#Region "Primitive Properties"

        ''' <summary>
        ''' There are no comments for Key in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property [Key]() As Short
            Get
                ' Key is Short here, so it ranges from -32768 to 32767, while Exceedance uses
                ' Integer keys.
                Return Me._Key
            End Get
            Set(ByVal value As Short)
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Key As Short

        ''' <summary>
        ''' There are no comments for Id in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Id() As String
            Get
                ' Id is text kept apart from the numeric Key. DataServiceKey names Key, so Id
                ' plays no part in the entity's identity.
                Return Me._Id
            End Get
            Set(ByVal value As String)
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Id As String

        ''' <summary>
        ''' There are no comments for Name in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Name As String

        ''' <summary>
        ''' There are no comments for ShortName in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property ShortName() As String
            Get
                ' ShortName is mapped to the Atom title and Name to the Atom summary, and both are
                ' also kept in the content.
                Return Me._ShortName
            End Get
            Set(ByVal value As String)
                Me._ShortName = value
                Me.OnPropertyChanged("ShortName")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _ShortName As String

        ''' <summary>
        ''' There are no comments for CASNumber in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property CASNumber() As String
            Get
                ' CASNumber is held as a string, and no format is checked on set.
                Return Me._CASNumber
            End Get
            Set(ByVal value As String)
                Me._CASNumber = value
                Me.OnPropertyChanged("CASNumber")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CASNumber As String

        ''' <summary>
        ''' There are no comments for Unit in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Unit() As String
            Get
                Return Me._Unit
            End Get
            Set(ByVal value As String)
                Me._Unit = value
                Me.OnPropertyChanged("Unit")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Unit As String

        ''' <summary>
        ''' There are no comments for UnitShort in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property UnitShort() As String
            Get
                Return Me._UnitShort
            End Get
            Set(ByVal value As String)
                Me._UnitShort = value
                Me.OnPropertyChanged("UnitShort")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _UnitShort As String

        ''' <summary>
        ''' There are no comments for MinRangeValue in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property MinRangeValue() As Decimal
            Get
                Return Me._MinRangeValue
            End Get
            Set(ByVal value As Decimal)
                ' MinRangeValue and MaxRangeValue are set independently, and neither setter
                ' compares the minimum with the maximum.
                Me._MinRangeValue = value
                Me.OnPropertyChanged("MinRangeValue")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _MinRangeValue As Decimal

        ''' <summary>
        ''' There are no comments for MaxRangeValue in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property MaxRangeValue() As Decimal
            Get
                Return Me._MaxRangeValue
            End Get
            Set(ByVal value As Decimal)
                Me._MaxRangeValue = value
                Me.OnPropertyChanged("MaxRangeValue")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _MaxRangeValue As Decimal

        ''' <summary>
        ''' There are no comments for Variance in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Variance() As Integer
            Get
                Return Me._Variance
            End Get
            Set(ByVal value As Integer)
                ' Variance is an Integer while the range values are Decimal, so it holds whole
                ' numbers only.
                Me._Variance = value
                Me.OnPropertyChanged("Variance")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Variance As Integer

#End Region
#Region "Navigation Properties"

        ''' <summary>
        ''' There are no comments for Measurements in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Measurements() As DataServiceCollection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set(ByVal value As DataServiceCollection(Of Measurement))
                ' Assigning replaces the whole collection. Handlers attached to the old collection
                ' stay on it. Nothing is accepted, after which this property returns Nothing.
                Me._Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Measurements As New DataServiceCollection(Of Measurement)(Nothing, TrackingMode.None)

        ''' <summary>
        ''' There are no comments for Exceedances in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Exceedances() As DataServiceCollection(Of Exceedance)
            Get
                Return Me._Exceedances
            End Get
            Set(ByVal value As DataServiceCollection(Of Exceedance))
                Me._Exceedances = value
                Me.OnPropertyChanged("Exceedances")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Exceedances As New DataServiceCollection(Of Exceedance)(Nothing, TrackingMode.None)

        ''' <summary>
        ''' There are no comments for DailyAverageMeasurements in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property DailyAverageMeasurements() As DataServiceCollection(Of DailyAverageMeasurement)
            Get
                Return Me._DailyAverageMeasurements
            End Get
            Set(ByVal value As DataServiceCollection(Of DailyAverageMeasurement))
                Me._DailyAverageMeasurements = value
                Me.OnPropertyChanged("DailyAverageMeasurements")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _DailyAverageMeasurements As New DataServiceCollection(Of DailyAverageMeasurement)(Nothing, TrackingMode.None)

        ''' <summary>
        ''' There are no comments for MonthlyAverageMeasurements in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property MonthlyAverageMeasurements() As DataServiceCollection(Of MonthlyAverageMeasurement)
            Get
                Return Me._MonthlyAverageMeasurements
            End Get
            Set(ByVal value As DataServiceCollection(Of MonthlyAverageMeasurement))
                Me._MonthlyAverageMeasurements = value
                Me.OnPropertyChanged("MonthlyAverageMeasurements")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _MonthlyAverageMeasurements As New DataServiceCollection(Of MonthlyAverageMeasurement)(Nothing, TrackingMode.None)

#End Region
#Region " INotifyPropertyChanged Members "

        ''' <summary>
        ''' As in Exceedance, handlers run synchronously within the setter that raised the event.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' This method is called by the Property Set method of the 
        ''' associated property.
        ''' </summary>
        ''' <param name="property">Name of the Property that has been 
        ''' changed.</param>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' The backing field is Nothing until a handler is attached, so with no listeners
            ' nothing is raised.
            If Not (PropertyChangedEvent Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub

#End Region

    End Class
End Namespace
