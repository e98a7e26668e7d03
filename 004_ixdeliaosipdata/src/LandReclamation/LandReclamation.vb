' Client-side entity classes for a WCF Data Services (OData) feed: ProjectGroup holds a key, a
' name and two child collections, and ProjectGrouping links a ProjectGroup to a Project through a
' two-part key. Every property setter stores its value in a private field and then calls
' OnPropertyChanged. OnPropertyChanged raises INotifyPropertyChanged only when a handler is
' attached, so bound views and change tracking see each assignment. The EntitySet and
' DataServiceKey attributes tell the client library which entity set each type belongs to and
' which properties make up its identity. Shared Create methods return an instance with only the
' required values filled in.
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.Data.Services.Client

Namespace LandReclamation
    ''' <summary>
    ''' The key lists two properties, so a ProjectGrouping is identified by the pair; (1, 5) and (1,
    ''' 6) are different entities, and the same pair loaded twice is one entity.
    ''' </summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("ProjectGroupings"),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute(New String() {"ProjectGroupKey", "ProjectKey"})>  _
    Public Class ProjectGrouping
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroupKey As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectKey As Integer
        
        ''' <summary>
        ''' This navigation reference is held apart from _ProjectGroupKey, and nothing in this class
        ''' keeps the two in step; code that sets one must set the other if both are read.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroup As ProjectGroup
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _Project As Project
        
        '''<summary>
        ''' Create a new ProjectGrouping object.
        '''</summary>
        '''<param name="projectGroupKey">Initial value of the ProjectGroupKey property.</param>
        '''<param name="projectKey">Initial value of the ProjectKey property.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateProjectGrouping(ByVal projectGroupKey As Integer, ByVal projectKey As Integer) As ProjectGrouping
            ' A new object has no PropertyChanged handlers yet, so the setter calls below store
            ' the values but raise no event.
            Dim projectGrouping As ProjectGrouping = New ProjectGrouping()
            projectGrouping.ProjectGroupKey = projectGroupKey
            projectGrouping.ProjectKey = projectKey
            Return projectGrouping
        End Function
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectGroupKey() As Integer
            Get
                Return Me._ProjectGroupKey
            End Get
            Set
                ' The field is assigned before the notification, so a handler that reads
                ' ProjectGroupKey sees the new value; the event fires even when the value is
                ' unchanged.
                Me._ProjectGroupKey = value
                Me.OnPropertyChanged("ProjectGroupKey")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectKey() As Integer
            Get
                Return Me._ProjectKey
            End Get
            Set
                Me._ProjectKey = value
                Me.OnPropertyChanged("ProjectKey")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectGroup() As ProjectGroup
            Get
                Return Me._ProjectGroup
            End Get
            Set
                ' Assigning a group here leaves ProjectGroupKey as it was; for example, a group
                ' whose key is 3 set on a grouping with key 1 leaves the grouping reporting key 1.
                Me._ProjectGroup = value
                Me.OnPropertyChanged("ProjectGroup")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property Project() As Project
            Get
                Return Me._Project
            End Get
            Set
                Me._Project = value
                Me.OnPropertyChanged("Project")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is the delegate Visual Basic keeps behind the PropertyChanged
            ' event; it is Nothing until a handler subscribes, which makes this method a no-op on
            ' a freshly built object.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    '''<summary>
    '''There are no comments for ProjectGroup in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("ProjectGroups"),  _
     Global.System.Data.Services.Common.DataServiceKeyAttribute("ProjectGroupKey")>  _
    Public Class ProjectGroup
        Implements Global.System.ComponentModel.INotifyPropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroupKey As Integer
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroupName As String
        
        ''' <summary>
        ''' The collection is created with no context and TrackingMode.None, so adding or removing
        ''' items does not register changes with a DataServiceContext; the list starts empty, not
        ''' Nothing.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _ProjectGroupings As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectGrouping) = New Global.System.Data.Services.Client.DataServiceCollection(Of ProjectGrouping)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Private _CumulativeSecurityFundContribution As Global.System.Data.Services.Client.DataServiceCollection(Of CumulativeSecurityFundContribution) = New Global.System.Data.Services.Client.DataServiceCollection(Of CumulativeSecurityFundContribution)(Nothing, Global.System.Data.Services.Client.TrackingMode.None)
        
        '''<summary>
        ''' Create a new ProjectGroup object.
        '''</summary>
        '''<param name="projectGroupKey">Initial value of the ProjectGroupKey property.</param>
        '''<param name="projectGroupName">Initial value of the ProjectGroupName property.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Shared Function CreateProjectGroup(ByVal projectGroupKey As Integer, ByVal projectGroupName As String) As ProjectGroup
            Dim projectGroup As ProjectGroup = New ProjectGroup()
            projectGroup.ProjectGroupKey = projectGroupKey
            projectGroup.ProjectGroupName = projectGroupName
            Return projectGroup
        End Function
        
        ''' <summary>
        ''' ProjectGroup uses this single integer as its whole key, and ProjectGrouping repeats the
        ''' same value as the first half of its own two-part key.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectGroupKey() As Integer
            Get
                Return Me._ProjectGroupKey
            End Get
            Set
                Me._ProjectGroupKey = value
                Me.OnPropertyChanged("ProjectGroupKey")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectGroupName() As String
            Get
                Return Me._ProjectGroupName
            End Get
            Set
                Me._ProjectGroupName = value
                Me.OnPropertyChanged("ProjectGroupName")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property ProjectGroupings() As Global.System.Data.Services.Client.DataServiceCollection(Of ProjectGrouping)
            Get
                Return Me._ProjectGroupings
            End Get
            Set
                ' The setter swaps the whole collection reference and notifies under
                ' "ProjectGroupings"; a caller may pass Nothing, after which reads of the property
                ' return Nothing.
                Me._ProjectGroupings = value
                Me.OnPropertyChanged("ProjectGroupings")
            End Set
        End Property
        
        ''' <summary>
        ''' Although the name is singular, the property holds a collection, and a new ProjectGroup
        ''' starts with it empty, like ProjectGroupings.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Property CumulativeSecurityFundContribution() As Global.System.Data.Services.Client.DataServiceCollection(Of CumulativeSecurityFundContribution)
            Get
                Return Me._CumulativeSecurityFundContribution
            End Get
            Set
                Me._CumulativeSecurityFundContribution = value
                Me.OnPropertyChanged("CumulativeSecurityFundContribution")
            End Set
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
End Namespace
