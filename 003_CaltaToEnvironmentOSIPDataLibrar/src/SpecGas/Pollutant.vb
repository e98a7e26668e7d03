Imports System.Data.Services.Client
Imports System.Data.Services.Common

Namespace SpecGas
    ''' <summary>
    ''' There are no comments for CaltaTo.Environment.OSIP.DataLibrary.Data.SpecGas.Pollutant in the schema.
    ''' </summary>
    <EntitySetAttribute("Pollutants"), _
     EntityPropertyMappingAttribute("Name", _
        SyndicationItemProperty.Summary, SyndicationTextContentKind.Plaintext, _
        True), _
     EntityPropertyMappingAttribute("GWPNumber", _
        SyndicationItemProperty.Title, SyndicationTextContentKind.Plaintext, _
        True), _
     DataServiceKeyAttribute("Key")> _
    Public Class Pollutant
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        #Region "Factory Method"
        '''<summary>
        '''Create a new Pollutant object.
        '''</summary>
        '''<param name="key">Initial value of Key.</param>
        '''<param name="ID">Initial value of ID.</param>
        '''<param name="name">Initial value of Name.</param>
        '''<param name="shortName">Initial value of ShortName.</param>
        '''<param name="gWPNumber">Initial value of GWPNumber.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreatePollutant(ByVal key As Integer, ByVal ID As Integer, ByVal name As String, ByVal shortName As String, ByVal gWPNumber As Integer) As Pollutant
            ' The factory assigns every scalar through its setter, so each assignment raises
            ' PropertyChanged. No handler can be attached to a fresh object yet, so none of these
            ' notifications is observed. PollutantSummaries is not set here and keeps its empty
            ' default collection.
            Dim newPollutant As Pollutant = New Pollutant
            ' Key, not Id, is the entity key named by DataServiceKeyAttribute. Two pollutants with
            ' the same Id but different Key values are distinct entities to the client.
            newPollutant.Key = key
            newPollutant.Id = ID
            newPollutant.Name = name
            newPollutant.ShortName = shortName
            newPollutant.GWPNumber = gWPNumber
            Return newPollutant
        End Function
        #End Region
        #Region "Primitive Properties"
        ''' <summary>
        ''' There are no comments for Property Key in the schema.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set(ByVal value As Integer)
                ' Setters never compare the old and new values, so assigning the current value
                ' still raises PropertyChanged.
                Me._Key = value
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Key As Integer
        ''' <summary>
        ''' There are no comments for Property Id in the schema.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Id() As Integer
            Get
                Return Me._Id
            End Get
            Set(ByVal value As Integer)
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Id As Integer
        ''' <summary>
        ''' There are no comments for Property Name in the schema.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal value As String)
                ' Name is also mapped to the feed entry summary as plain text and kept in the
                ' content. The mapping attribute names this property by string, so renaming it
                ' means updating that attribute too.
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Name As String
        ''' <summary>
        ''' There are no comments for Property ShortName in the schema.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property ShortName() As String
            Get
                Return Me._ShortName
            End Get
            Set(ByVal value As String)
                Me._ShortName = value
                Me.OnPropertyChanged("ShortName")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _ShortName As String
        ''' <summary>
        ''' There are no comments for Property GWPNumber in the schema.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property GWPNumber() As Integer
            Get
                Return Me._GWPNumber
            End Get
            Set(ByVal value As Integer)
                ' GWPNumber is mapped to the feed entry title as plain text and kept in the
                ' content. The string in the mapping attribute must match this property name.
                Me._GWPNumber = value
                Me.OnPropertyChanged("GWPNumber")
            End Set
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _GWPNumber As Integer
        #End Region
        #Region "Navigation Properties"
        ''' <summary>
        ''' There are no comments for PollutantSummaries in the schema.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PollutantSummaries() As DataServiceCollection(Of PollutantSummary)
            Get
                Return Me._PollutantSummaries
            End Get
            Set(ByVal value As DataServiceCollection(Of PollutantSummary))
                Me._PollutantSummaries = value
                Me.OnPropertyChanged("PollutantSummaries")
            End Set
        End Property
        ''' <summary>
        ''' The collection starts empty with TrackingMode.None, so a new object never holds Nothing
        ''' here and changes to the collection are not tracked. The setter can still replace it with
        ''' Nothing.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PollutantSummaries As DataServiceCollection(Of PollutantSummary) = New DataServiceCollection(Of PollutantSummary)(Nothing, TrackingMode.None)
        #End Region
        #Region "Changed Events"
        ''' <summary>
        ''' Occurs when the value of any property is changed.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' Raises the PropertyChanged event
        ''' </summary>
        ''' <param name="property">Name of the property whose value is changed.</param>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' The event carries only the property name. With no handlers attached, RaiseEvent does
            ' nothing. An override should call this base method, or listeners stop receiving
            ' notifications.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
        End Sub
        #End Region

    End Class

End Namespace
