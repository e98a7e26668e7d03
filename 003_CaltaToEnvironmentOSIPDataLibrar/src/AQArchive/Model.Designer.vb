Imports System.ComponentModel
Imports System.Data.Services.Client
Imports System.Data.Services.Common

Namespace AQArchive
    
    <System.Data.Services.Common.EntitySetAttribute("Measurements"),  _
     DataServiceKeyAttribute("Key"),  _
     EntityPropertyMappingAttribute("Value", System.Data.Services.Common.SyndicationItemProperty.Title, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("StartDateTime", System.Data.Services.Common.SyndicationItemProperty.Published, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("StationName", System.Data.Services.Common.SyndicationItemProperty.AuthorName, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("ParameterName", System.Data.Services.Common.SyndicationItemProperty.Summary, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true)>  _
    Public Class Measurement
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Key As Integer
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As Integer
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Value As Decimal
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StartDateTime As System.Nullable(Of Date)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _EndDateTime As System.Nullable(Of Date)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _StationName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ParameterName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethodName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionTypeName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionPeriodName As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionType As CollectionType
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionMethod As CollectionMethod
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Station As Station
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CollectionPeriod As CollectionPeriod
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Parameter As Parameter
                
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateMeasurement(ByVal key As Integer, ByVal ID As Integer, ByVal value As Decimal, ByVal stationName As String, ByVal parameterName As String, ByVal collectionMethodName As String, ByVal collectionTypeName As String, ByVal collectionPeriodName As String) As Measurement
            Dim measurement As New Measurement
            measurement.Key = key
            measurement.Id = ID
            measurement.Value = value
            measurement.StationName = stationName
            measurement.ParameterName = parameterName
            measurement.CollectionMethodName = collectionMethodName
            measurement.CollectionTypeName = collectionTypeName
            measurement.CollectionPeriodName = collectionPeriodName
            Return measurement
        End Function

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Key As Integer
            Get
                Return _Key
            End Get
            Set(value As Integer)
                _Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Id As Integer
            Get
                Return _Id
            End Get
            Set(value As Integer)
                _Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Value As Decimal
            Get
                Return _Value
            End Get
            Set(ByVal value As Decimal)
                _Value = value
                Me.OnPropertyChanged("Value")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StartDateTime As System.Nullable(Of Date)
            Get
                Return _StartDateTime
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                _StartDateTime = value
                Me.OnPropertyChanged("StartDateTime")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EndDateTime As System.Nullable(Of Date)
            Get
                Return _EndDateTime
            End Get
            Set(ByVal value As System.Nullable(Of Date))
                _EndDateTime = value
                Me.OnPropertyChanged("EndDateTime")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StationName As String
            Get
                Return _StationName
            End Get
            Set(ByVal value As String)
                _StationName = value
                Me.OnPropertyChanged("StationName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ParameterName As String
            Get
                Return _ParameterName
            End Get
            Set(ByVal value As String)
                _ParameterName = value
                Me.OnPropertyChanged("ParameterName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CollectionMethodName As String
            Get
                Return _CollectionMethodName
            End Get
            Set(ByVal value As String)
                _CollectionMethodName = value
                Me.OnPropertyChanged("CollectionMethodName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CollectionTypeName As String
            Get
                Return _CollectionTypeName
            End Get
            Set(ByVal value As String)
                _CollectionTypeName = value
                Me.OnPropertyChanged("CollectionTypeName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CollectionPeriodName As String
            Get
                Return _CollectionPeriodName
            End Get
            Set(ByVal value As String)
                _CollectionPeriodName = value
                Me.OnPropertyChanged("CollectionPeriodName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CollectionType As CollectionType
            Get
                Return Me._CollectionType
            End Get
            Set(ByVal value As CollectionType)
                Me._CollectionType = value
                Me.OnPropertyChanged("CollectionType")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CollectionMethod As CollectionMethod
            Get
                Return Me._CollectionMethod
            End Get
            Set(ByVal value As CollectionMethod)
                Me._CollectionMethod = value
                Me.OnPropertyChanged("CollectionMethod")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Station As Station
            Get
                Return Me._Station
            End Get
            Set(ByVal value As Station)
                Me._Station = value
                Me.OnPropertyChanged("Station")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CollectionPeriod As CollectionPeriod
            Get
                Return Me._CollectionPeriod
            End Get
            Set(ByVal value As CollectionPeriod)
                Me._CollectionPeriod = value
                Me.OnPropertyChanged("CollectionPeriod")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Parameter As Parameter
            Get
                Return Me._Parameter
            End Get
            Set(ByVal value As Parameter)
                Me._Parameter = value
                Me.OnPropertyChanged("Parameter")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

    <System.Data.Services.Common.EntitySetAttribute("CollectionMethods"),  _
     DataServiceKeyAttribute("Id"),  _
     EntityPropertyMappingAttribute("Name", System.Data.Services.Common.SyndicationItemProperty.Summary, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("ShortName", System.Data.Services.Common.SyndicationItemProperty.Title, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true)>  _
    Public Class CollectionMethod
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Id As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Name As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ShortName As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Comments As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DailyAverageMeasurements As New DataServiceCollection(Of DailyAverageMeasurement)(Nothing, TrackingMode.None)

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _MonthlyAverageMeasurements As New DataServiceCollection(Of MonthlyAverageMeasurement)(Nothing, TrackingMode.None)

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Measurements As New DataServiceCollection(Of Measurement)(Nothing, TrackingMode.None)

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Exceedances As New DataServiceCollection(Of Exceedance)(Nothing, TrackingMode.None)

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateCollectionMethod(ByVal ID As String, ByVal name As String, ByVal shortName As String, ByVal comments As String) As CollectionMethod
            Dim collectionMethod As New CollectionMethod
            collectionMethod.Id = ID
            collectionMethod.Name = name
            collectionMethod.ShortName = shortName
            collectionMethod.Comments = comments
            Return collectionMethod
        End Function

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Id As String
            Get
                Return _Id
            End Get
            Set(value As String)
                _Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Name As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ShortName As String
            Get
                Return _ShortName
            End Get
            Set(ByVal value As String)
                _ShortName = value
                Me.OnPropertyChanged("ShortName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Comments As String
            Get
                Return _Comments
            End Get
            Set(ByVal value As String)
                _Comments = value
                Me.OnPropertyChanged("Comments")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DailyAverageMeasurements As Global.System.Data.Services.Client.DataServiceCollection(Of DailyAverageMeasurement)
            Get
                Return _DailyAverageMeasurements
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of DailyAverageMeasurement))
                _DailyAverageMeasurements = value
                Me.OnPropertyChanged("DailyAverageMeasurements")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property MonthlyAverageMeasurements As Global.System.Data.Services.Client.DataServiceCollection(Of MonthlyAverageMeasurement)
            Get
                Return _MonthlyAverageMeasurements
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of MonthlyAverageMeasurement))
                _MonthlyAverageMeasurements = value
                Me.OnPropertyChanged("MonthlyAverageMeasurements")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Measurements As Global.System.Data.Services.Client.DataServiceCollection(Of Measurement)
            Get
                Return _Measurements
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of Measurement))
                _Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Exceedances As Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance)
            Get
                Return _Exceedances
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance))
                _Exceedances = value
                Me.OnPropertyChanged("Exceedances")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

    <System.Data.Services.Common.EntitySetAttribute("CollectionTypes"),  _
     DataServiceKeyAttribute("Id"),  _
     EntityPropertyMappingAttribute("Name", System.Data.Services.Common.SyndicationItemProperty.Summary, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("ShortName", System.Data.Services.Common.SyndicationItemProperty.Title, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true)>  _
    Public Class CollectionType
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Id As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Name As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ShortName As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Measurements As New DataServiceCollection(Of Measurement)(Nothing, TrackingMode.None)

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Exceedances As New DataServiceCollection(Of Exceedance)(Nothing, TrackingMode.None)

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateCollectionType(ByVal ID As String, ByVal name As String, ByVal shortName As String) As CollectionType
            Dim collectionType As New CollectionType
            collectionType.Id = ID
            collectionType.Name = name
            collectionType.ShortName = shortName
            Return collectionType
        End Function

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Id As String
            Get
                Return _Id
            End Get
            Set(value As String)
                _Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Name As String
            Get
                Return _Name
            End Get
            Set(ByVal value As String)
                _Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ShortName As String
            Get
                Return _ShortName
            End Get
            Set(ByVal value As String)
                _ShortName = value
                Me.OnPropertyChanged("ShortName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Measurements As Global.System.Data.Services.Client.DataServiceCollection(Of Measurement)
            Get
                Return _Measurements
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of Measurement))
                _Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Exceedances As Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance)
            Get
                Return _Exceedances
            End Get
            Set(ByVal value As Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance))
                _Exceedances = value
                Me.OnPropertyChanged("Exceedances")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

    <System.Data.Services.Common.EntitySetAttribute("DailyAverageMeasurements"),  _
     DataServiceKeyAttribute("Key"),  _
     EntityPropertyMappingAttribute("Value", System.Data.Services.Common.SyndicationItemProperty.Title, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("Date", System.Data.Services.Common.SyndicationItemProperty.Published, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("StationName", System.Data.Services.Common.SyndicationItemProperty.AuthorName, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true),  _
     EntityPropertyMappingAttribute("ParameterName", System.Data.Services.Common.SyndicationItemProperty.Summary, System.Data.Services.Common.SyndicationTextContentKind.Plaintext, true)>  _
    Public Class DailyAverageMeasurement
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Key As Integer

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Value As Decimal

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Count As Short

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Date As Date

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StationName As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ParameterName As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _CollectionMethodName As String

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _CollectionMethod As CollectionMethod

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Station As Station

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Parameter As Parameter

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateDailyAverageMeasurement(ByVal key As Integer, ByVal value As Decimal, ByVal count As Short, ByVal [Date] As Date, ByVal stationName As String, ByVal parameterName As String, ByVal collectionMethodName As String) As DailyAverageMeasurement
            Dim dailyAverageMeasurement As New DailyAverageMeasurement
            dailyAverageMeasurement.Key = key
            dailyAverageMeasurement.Value = value
            dailyAverageMeasurement.Count = count
            dailyAverageMeasurement.Date = [Date]
            dailyAverageMeasurement.StationName = stationName
            dailyAverageMeasurement.ParameterName = parameterName
            dailyAverageMeasurement.CollectionMethodName = collectionMethodName
            Return dailyAverageMeasurement
        End Function

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Key As Integer
            Get
                Return _Key
            End Get
            Set(value As Integer)
                _Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Value As Decimal
            Get
                Return _Value
            End Get
            Set(ByVal value As Decimal)
                _Value = value
                Me.OnPropertyChanged("Value")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Count As Short
            Get
                Return _Count
            End Get
            Set(value As Short)
                _Count = value
                Me.OnPropertyChanged("Count")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property [Date] As Date
            Get
                Return _Date
            End Get
            Set(ByVal value As Date)
                _Date = value
                Me.OnPropertyChanged("Date")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StationName As String
            Get
                Return _StationName
            End Get
            Set(ByVal value As String)
                _StationName = value
                Me.OnPropertyChanged("StationName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ParameterName As String
            Get
                Return _ParameterName
            End Get
            Set(ByVal value As String)
                _ParameterName = value
                Me.OnPropertyChanged("ParameterName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CollectionMethodName As String
            Get
                Return _CollectionMethodName
            End Get
            Set(ByVal value As String)
                _CollectionMethodName = value
                Me.OnPropertyChanged("CollectionMethodName")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property CollectionMethod As CollectionMethod
            Get
                Return Me._CollectionMethod
            End Get
            Set(ByVal value As CollectionMethod)
                Me._CollectionMethod = value
                Me.OnPropertyChanged("CollectionMethod")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Station As Station
            Get
                Return Me._Station
            End Get
            Set(ByVal value As Station)
                Me._Station = value
                Me.OnPropertyChanged("Station")
            End Set
        End Property

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Parameter As Parameter
            Get
                Return Me._Parameter
            End Get
            Set(ByVal value As Parameter)
                Me._Parameter = value
                Me.OnPropertyChanged("Parameter")
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End Sub

    End Class

End Namespace
