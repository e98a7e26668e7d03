Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Data.Services.Common

Namespace AQArchive
    ''' <summary>
    ''' There are no comments for Exceedance in the schema.
    ''' </summary>
    <EntitySet("Exceedances")>
    <EntityPropertyMapping("Value", SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, True)>
    <EntityPropertyMapping("StationName", SyndicationItemProperty.AuthorName, SyndicationTextContentKind.Plaintext, True)>
    <EntityPropertyMapping("ParameterName", SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, True)>
    <DataServiceKey("Key")>
    Public Class Exceedance
        Inherits Object
        Implements INotifyPropertyChanged

#Region "Factory Method"

        ''' <summary>
        ''' Create a new Exceedance object.
        ''' </summary>
        ''' <param name="key">Initial value of Key.</param>
        ''' <param name="value">Initial value of Value.</param>
        ''' <param name="stationName">Initial value of StationName.</param>
        ''' <param name="parameterName">Initial value of ParameterName.</param>
        ''' <param name="collectionMethodName">Initial value of CollectionMethodName.</param>
        ''' <param name="collectionTypeName">Initial value of CollectionTypeName.</param>
        ''' <param name="collectionPeriodName">Initial value of CollectionPeriodName.</param>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Shared Function CreateExceedance(ByVal key As Integer, ByVal value As Decimal, ByVal stationName As String, ByVal parameterName As String, ByVal collectionMethodName As String, ByVal collectionTypeName As String, ByVal collectionPeriodName As String) As Exceedance
            ' The factory sets only the seven values the schema requires. StartDateTime,
            ' EndDateTime and the six navigation properties stay Nothing. Each assignment goes
            ' through its setter and raises PropertyChanged, but a new object has no subscribers
            ' yet, so no one is notified.
            Dim newExceedance As New Exceedance With {.Key = key, .Value = value, .StationName = stationName, .ParameterName = parameterName, .CollectionMethodName = collectionMethodName, .CollectionTypeName = collectionTypeName, .CollectionPeriodName = collectionPeriodName}
            Return newExceedance
        End Function

#End Region
#Region "Primitive Properties"

        ''' <summary>
        ''' There are no comments for Key in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property [Key]() As Integer
            Get
                ' Key is the property named in DataServiceKey, so it forms the entity's identity
                ' in the service address, for example Exceedances(5).
                Return Me._Key
            End Get
            Set(ByVal value As Integer)
                Me._Key = value
                ' The event is raised on every set, even when the new value equals the old one.
                ' The name string must match the property name exactly, or bound controls will not
                ' refresh.
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Key As Integer

        ''' <summary>
        ''' There are no comments for Value in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Value() As Decimal
            Get
                Return Me._Value
            End Get
            Set(ByVal value As Decimal)
                ' EntityPropertyMapping places Value in the Atom entry title as plain text and
                ' also keeps it in the content, so the feed title shows this number.
                Me._Value = value
                Me.OnPropertyChanged("Value")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Value As Decimal

        ''' <summary>
        ''' There are no comments for StartDateTime in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property StartDateTime() As Nullable(Of Date)
            Get
                Return Me._StartDateTime
            End Get
            Set(ByVal value As Nullable(Of Date))
                ' Nothing means the time is absent. Neither this setter nor the EndDateTime setter
                ' compares the two times with each other.
                Me._StartDateTime = value
                Me.OnPropertyChanged("StartDateTime")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _StartDateTime As Nullable(Of Date)

        ''' <summary>
        ''' There are no comments for EndDateTime in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property EndDateTime() As Nullable(Of Date)
            Get
                Return Me._EndDateTime
            End Get
            Set(ByVal value As Nullable(Of Date))
                Me._EndDateTime = value
                Me.OnPropertyChanged("EndDateTime")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _EndDateTime As Nullable(Of Date)

        ''' <summary>
        ''' There are no comments for StationName in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property StationName() As String
            Get
                Return Me._StationName
            End Get
            Set(ByVal value As String)
                ' StationName feeds the Atom author name and ParameterName the Atom summary, per
                ' the class mappings. These strings are separate copies and are not refreshed when
                ' Station or Parameter is assigned.
                Me._StationName = value
                Me.OnPropertyChanged("StationName")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _StationName As String

        ''' <summary>
        ''' There are no comments for ParameterName in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property ParameterName() As String
            Get
                Return Me._ParameterName
            End Get
            Set(ByVal value As String)
                Me._ParameterName = value
                Me.OnPropertyChanged("ParameterName")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _ParameterName As String

        ''' <summary>
        ''' There are no comments for CollectionMethodName in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property CollectionMethodName() As String
            Get
                Return Me._CollectionMethodName
            End Get
            Set(ByVal value As String)
                Me._CollectionMethodName = value
                Me.OnPropertyChanged("CollectionMethodName")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CollectionMethodName As String

        ''' <summary>
        ''' There are no comments for CollectionTypeName in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property CollectionTypeName() As String
            Get
                Return Me._CollectionTypeName
            End Get
            Set(ByVal value As String)
                Me._CollectionTypeName = value
                Me.OnPropertyChanged("CollectionTypeName")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CollectionTypeName As String

        ''' <summary>
        ''' There are no comments for CollectionPeriodName in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property CollectionPeriodName() As String
            Get
                Return Me._CollectionPeriodName
            End Get
            Set(ByVal value As String)
                Me._CollectionPeriodName = value
                Me.OnPropertyChanged("CollectionPeriodName")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CollectionPeriodName As String

#End Region
#Region "Navigation Properties"

        ''' <summary>
        ''' There are no comments for CollectionPeriod in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property CollectionPeriod() As CollectionPeriod
            Get
                Return Me._CollectionPeriod
            End Get
            Set(ByVal value As CollectionPeriod)
                ' Navigation setters store only the reference. They do not update the matching
                ' name property and make no call to any context.
                Me._CollectionPeriod = value
                Me.OnPropertyChanged("CollectionPeriod")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CollectionPeriod As CollectionPeriod

        ''' <summary>
        ''' There are no comments for CollectionMethod in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property CollectionMethod() As CollectionMethod
            Get
                Return Me._CollectionMethod
            End Get
            Set(ByVal value As CollectionMethod)
                Me._CollectionMethod = value
                Me.OnPropertyChanged("CollectionMethod")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CollectionMethod As CollectionMethod

        ''' <summary>
        ''' There are no comments for CollectionType in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property CollectionType() As CollectionType
            Get
                Return Me._CollectionType
            End Get
            Set(ByVal value As CollectionType)
                Me._CollectionType = value
                Me.OnPropertyChanged("CollectionType")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _CollectionType As CollectionType

        ''' <summary>
        ''' There are no comments for Station in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Station() As Station
            Get
                Return Me._Station
            End Get
            Set(ByVal value As Station)
                Me._Station = value
                Me.OnPropertyChanged("Station")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Station As Station

        ''' <summary>
        ''' There are no comments for Parameter in the schema.
        ''' </summary>
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Public Property Parameter() As Parameter
            Get
                Return Me._Parameter
            End Get
            Set(ByVal value As Parameter)
                Me._Parameter = value
                Me.OnPropertyChanged("Parameter")
            End Set
        End Property
        <GeneratedCode("System.Data.Services.Design", "1.0.0")>
        Private _Parameter As Parameter

#End Region
#Region " INotifyPropertyChanged Members "

        ''' <summary>
        ''' Handlers run synchronously inside the setter that raised the event, on the caller's
        ''' thread.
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
            ' PropertyChangedEvent is the backing field VB declares for the PropertyChanged event.
            ' It is Nothing until a handler is attached, so with no listeners a setter only stores
            ' its value.
            If Not (PropertyChangedEvent Is Nothing) Then
                ' The sender is this entity, so one handler can serve many entities and tell them
                ' apart.
                RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
            End If
        End Sub

#End Region

    End Class
End Namespace
