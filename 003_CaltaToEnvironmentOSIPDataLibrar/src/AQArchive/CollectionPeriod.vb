' Defines the client-side shape of a collection-period record as exchanged with a WCF Data
' Services (OData) feed, so query results can be turned into objects and edits posted back. Four
' string fields hold the record's own data, and two DataServiceCollection properties hold the
' related Measurement and Exceedance rows. Every setter stores its value and then raises
' PropertyChanged through OnPropertyChanged, which lets bound UI and change tracking see edits.
' CreateCollectionPeriod builds an instance through those same setters, so the fields it fills
' behave exactly as if a caller had assigned them one by one.
Imports System.Data.Services.Client
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.AQArchive

Namespace AQArchive
    
    ''' <summary>
    ''' The entity set name ties this class to the CollectionPeriods feed, and Id is the key used to
    ''' address a single entry. The two mappings copy Name into the Atom entry title and Description
    ''' into its summary. The final True keeps both values in the entry content as well, so readers
    ''' of either location see them.
    ''' </summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("CollectionPeriods"), _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Name", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Description", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True), _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")> _
    Public Class CollectionPeriod
        
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Both collections start empty. They are created with no DataServiceContext and with
        ''' TrackingMode.None, so items added or removed here are not reported to any context. They
        ''' are not Nothing after construction unless a caller assigns Nothing through the setter.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me._Measurements = New Global.System.Data.Services.Client.DataServiceCollection(Of Measurement)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
            Me._Exceedances = New Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        End Sub
        
        #Region "Primitive Properties"
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set
                ' The value is stored before the event fires, so handlers that read Id see the new
                ' value. There is no equality check, so assigning the same value again still
                ' raises PropertyChanged; every setter in this class follows this pattern.
                Me._Id = value
                Me.OnPropertyChanged("Id")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Id As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                Me._Name = value
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Name As String
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set
                Me._Description = value
                Me.OnPropertyChanged("Description")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Description As String
        
        ''' <summary>
        ''' ValidStartTimes is kept as one opaque string; nothing here parses or checks its
        ''' contents.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ValidStartTimes() As String
            Get
                Return Me._ValidStartTimes
            End Get
            Set
                Me._ValidStartTimes = value
                Me.OnPropertyChanged("ValidStartTimes")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ValidStartTimes As String
        
        #End Region
        
        #Region "Navigation Properties"
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Measurements() As Global.System.Data.Services.Client.DataServiceCollection(Of Measurement)
            Get
                Return Me._Measurements
            End Get
            Set
                ' Assigning replaces the whole collection object rather than its contents, so
                ' anyone holding the previous collection keeps the old instance. The replacement
                ' may be Nothing.
                Me._Measurements = value
                Me.OnPropertyChanged("Measurements")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Measurements As Global.System.Data.Services.Client.DataServiceCollection(Of Measurement)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Exceedances() As Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance)
            Get
                Return Me._Exceedances
            End Get
            Set
                Me._Exceedances = value
                Me.OnPropertyChanged("Exceedances")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Exceedances As Global.System.Data.Services.Client.DataServiceCollection(Of Exceedance)
        
        #End Region
        
        #Region "INotifyPropertyChanged Members"
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' PropertyChangedEvent is the hidden field behind the PropertyChanged event and holds
        ''' Nothing until a handler is attached, so the event is raised only when someone listens.
        ''' Because the method is Overridable, a derived class can hook every notification in one
        ''' place.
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
        ''' Every argument goes through its property setter, so a new object raises PropertyChanged
        ''' four times, though no handler can be attached yet. The two collections come from the
        ''' constructor and are left empty.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateCollectionPeriod(ID As String, name As String, description As String, validStartTimes As String) As CollectionPeriod
            Dim collectionPeriod As CollectionPeriod = New CollectionPeriod()
            collectionPeriod.Id = ID
            collectionPeriod.Name = name
            collectionPeriod.Description = description
            collectionPeriod.ValidStartTimes = validStartTimes
            Return collectionPeriod
        End Function
        
        #End Region
        
    End Class
End Namespace
