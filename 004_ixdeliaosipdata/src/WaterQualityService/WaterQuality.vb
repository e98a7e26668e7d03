' Defines client-side OData types for water quality ratings: an entity class holding a rating's
' scalar values and five record collections, plus two single-entity query classes that build
' navigation queries instead of holding data. A caller starts a query class with a
' DataServiceContext and a path, then reads navigation properties; each one extends the path with
' GetPath and returns a new query bound to the same context. WaterQualityRecordSingle leads to
' WaterQualityRatingSingle, which in turn leads to WaterQualityRecord collection queries, so paths
' can be chained across both classes. Every navigation getter needs IsComposable to be True and
' caches what it builds on first access.
Option Strict On
Option Explicit On

Namespace WaterQualityService
    
    '''<summary>
    '''There are no comments for WaterQualityRatingSingle in the schema.
    '''</summary>
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingSingle")>  _
    Public Class WaterQualityRatingSingle
        Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of WaterQualityRating)
        
        ''' <summary>
        ''' Starts as Nothing and is filled on the first read of WaterQualityBacterialRatings, so
        ''' each navigation query is built at most once per instance and later reads return the same
        ''' reference.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityBacterialRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        
        ''' <summary>
        ''' Lazily set by WaterQualityNutrientsRatings, following the same build-once rule as the
        ''' other query fields.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityNutrientsRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        
        ''' <summary>
        ''' Lazily set by WaterQualityPesticidesRatings; it stays Nothing if that property is never
        ''' read or always throws.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityPesticidesRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        
        ''' <summary>
        ''' Lazily set by WaterQualityMetalsRatings; no code resets it, so the first query built
        ''' stays for the object's lifetime.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityMetalsRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        
        ''' <summary>
        ''' Lazily set by WaterQualityRatings; unlike the four category fields, its segment name
        ''' carries no category prefix.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        
        '''<summary>
        '''Initialize a new WaterQualityRatingSingle object.
        '''</summary>
        Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            ' The path names the single rating this object addresses, and every navigation
            ' property later extends it through GetPath, so it must point at one entity for the
            ' derived paths to make sense.
            MyBase.New(context, path)
        End Sub
        
        '''<summary>
        '''Initialize a new WaterQualityRatingSingle object.
        '''</summary>
        Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            ' The isComposable flag is read back through IsComposable; when it is False, every
            ' navigation property in this class throws NotSupportedException instead of extending
            ' the path.
            MyBase.New(context, path, isComposable)
        End Sub
        
        '''<summary>
        '''Initialize a new WaterQualityRatingSingle object.
        '''</summary>
        Public Sub New(ByVal query As Microsoft.OData.Client.DataServiceQuerySingle(Of WaterQualityRating))
            ' Wraps an existing single-entity query of WaterQualityRating by handing it to the
            ' base constructor, giving it access to this class's navigation properties.
            MyBase.New(query)
        End Sub
        
        '''<summary>
        '''There are no comments for Property WaterQualityBacterialRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityBacterialRatings")>  _
        Public ReadOnly Property WaterQualityBacterialRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
            Get
                ' The composability check runs before the cache lookup, so on a non-composable
                ' query every call throws and the field is never filled.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                ' Only the first call builds the query; repeated reads return the cached object
                ' rather than creating a fresh one.
                If (Me._WaterQualityBacterialRatings Is Nothing) Then
                    ' GetPath appends the segment to this object's path, and CreateQuery binds the
                    ' result to the same context, typed as WaterQualityRecord; for a path P the
                    ' query addresses P followed by the WaterQualityBacterialRatings segment.
                    Me._WaterQualityBacterialRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(Me.GetPath("WaterQualityBacterialRatings"))
                End If
                Return Me._WaterQualityBacterialRatings
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityNutrientsRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityNutrientsRatings")>  _
        Public ReadOnly Property WaterQualityNutrientsRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
            Get
                ' Same guard as the other navigation properties: a path ending in a non-composable
                ' call cannot be extended further.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityNutrientsRatings Is Nothing) Then
                    ' The segment string must match the service's navigation name exactly, since
                    ' it is placed into the request path as written.
                    Me._WaterQualityNutrientsRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(Me.GetPath("WaterQualityNutrientsRatings"))
                End If
                Return Me._WaterQualityNutrientsRatings
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityPesticidesRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityPesticidesRatings")>  _
        Public ReadOnly Property WaterQualityPesticidesRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
            Get
                ' Throws before touching the cache, so a non-composable instance never creates a
                ' query.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityPesticidesRatings Is Nothing) Then
                    ' Built on the shared context, so the query is executed through the same
                    ' context as the object it starts from.
                    Me._WaterQualityPesticidesRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(Me.GetPath("WaterQualityPesticidesRatings"))
                End If
                Return Me._WaterQualityPesticidesRatings
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityMetalsRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityMetalsRatings")>  _
        Public ReadOnly Property WaterQualityMetalsRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
            Get
                ' The exception message is identical across all navigation properties, so it does
                ' not say which navigation was attempted.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityMetalsRatings Is Nothing) Then
                    ' Follows the same path-extension rule: this object's path plus the
                    ' WaterQualityMetalsRatings segment.
                    Me._WaterQualityMetalsRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(Me.GetPath("WaterQualityMetalsRatings"))
                End If
                Return Me._WaterQualityMetalsRatings
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatings")>  _
        Public ReadOnly Property WaterQualityRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
            Get
                ' The guard is repeated in each getter, since no shared helper does the check.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityRatings Is Nothing) Then
                    ' Uses the segment WaterQualityRatings, which also matches the entity set name
                    ' declared on WaterQualityRating; here it is a navigation segment under this
                    ' object's path, not the root set.
                    Me._WaterQualityRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(Me.GetPath("WaterQualityRatings"))
                End If
                Return Me._WaterQualityRatings
            End Get
        End Property
    End Class
    
    '''<summary>
    '''There are no comments for WaterQualityRating in the schema.
    '''</summary>
    <Microsoft.OData.Client.KeyAttribute("Code"),  _
     Microsoft.OData.Client.EntitySetAttribute("WaterQualityRatings"),  _
     Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRating")>  _
    Public Class WaterQualityRating
        Inherits Microsoft.OData.Client.BaseEntityType
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Scalar backing fields take any value, including Nothing; no setter in this class
        ''' validates or trims input.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Name As String
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Description As String
        
        ''' <summary>
        ''' MinValue and MaxValue are nullable, so either bound may be absent; nothing here requires
        ''' MinValue to be less than or equal to MaxValue.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _MinValue As System.Nullable(Of Integer)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _MaxValue As System.Nullable(Of Integer)
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WebColor As String
        
        ''' <summary>
        ''' Code is the key named in KeyAttribute("Code"), so it is the value that identifies a
        ''' rating within the WaterQualityRatings entity set.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Code As String
        
        ''' <summary>
        ''' Each collection starts as an empty DataServiceCollection with no initial items and
        ''' TrackingMode.None, so a fresh instance never returns Nothing from these getters and
        ''' items added to it are not change-tracked by a context.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityBacterialRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
        
        ''' <summary>
        ''' Same empty, untracked start as the other four collections; replacing it through the
        ''' setter drops this default instance.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityNutrientsRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
        
        ''' <summary>
        ''' Initialized inline, so every constructor path, including CreateWaterQualityRating, gets
        ''' its own empty collection rather than a shared one.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityPesticidesRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
        
        ''' <summary>
        ''' Untracked like its siblings; binding it to a context for change tracking would need a
        ''' different DataServiceCollection.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityMetalsRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
        
        ''' <summary>
        ''' Holds records reached through the WaterQualityRatings navigation, separate from the four
        ''' category collections above.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
        
        ''' <summary>
        ''' Factory that sets only the key; every other scalar stays Nothing and every collection
        ''' stays empty.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Shared Function CreateWaterQualityRating(ByVal code As String) As WaterQualityRating
            Dim waterQualityRating As WaterQualityRating = New WaterQualityRating()
            ' Assigning through the property rather than the field calls OnPropertyChanged, but a
            ' brand-new object has no listeners yet, so no event is raised here.
            waterQualityRating.Code = code
            Return waterQualityRating
        End Function
        
        '''<summary>
        '''There are no comments for Property Name in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Name")>  _
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set
                ' The field is set before notifying, so a listener reading Name inside its handler
                ' sees the new value.
                Me._Name = value
                ' Raised on every assignment, even when the new value equals the old one, so
                ' listeners may see repeated notifications.
                Me.OnPropertyChanged("Name")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Description in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Description")>  _
        Public Property Description() As String
            Get
                Return Me._Description
            End Get
            Set
                ' No length or content check; Nothing is stored as is.
                Me._Description = value
                Me.OnPropertyChanged("Description")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property MinValue in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("MinValue")>  _
        Public Property MinValue() As System.Nullable(Of Integer)
            Get
                Return Me._MinValue
            End Get
            Set
                ' Accepts any integer or Nothing, with no comparison against MaxValue.
                Me._MinValue = value
                Me.OnPropertyChanged("MinValue")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property MaxValue in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("MaxValue")>  _
        Public Property MaxValue() As System.Nullable(Of Integer)
            Get
                Return Me._MaxValue
            End Get
            Set
                ' Accepts any integer or Nothing, with no comparison against MinValue.
                Me._MaxValue = value
                Me.OnPropertyChanged("MaxValue")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property WebColor in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WebColor")>  _
        Public Property WebColor() As String
            Get
                Return Me._WebColor
            End Get
            Set
                ' Stored as an unchecked string; no format is enforced here.
                Me._WebColor = value
                Me.OnPropertyChanged("WebColor")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Code in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Code")>  _
        Public Property Code() As String
            Get
                Return Me._Code
            End Get
            Set
                ' Assigning Code changes the key value the entity is identified by, and listeners
                ' are notified like for any other property.
                Me._Code = value
                Me.OnPropertyChanged("Code")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityBacterialRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityBacterialRatings")>  _
        Public Property WaterQualityBacterialRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
            Get
                Return Me._WaterQualityBacterialRatings
            End Get
            Set
                ' The whole collection is replaced, not merged; assigning Nothing makes the getter
                ' return Nothing afterward, unlike the empty default.
                Me._WaterQualityBacterialRatings = value
                Me.OnPropertyChanged("WaterQualityBacterialRatings")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityNutrientsRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityNutrientsRatings")>  _
        Public Property WaterQualityNutrientsRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
            Get
                Return Me._WaterQualityNutrientsRatings
            End Get
            Set
                ' Replacing the reference raises one notification for the property; changes made
                ' inside the collection do not pass through this setter.
                Me._WaterQualityNutrientsRatings = value
                Me.OnPropertyChanged("WaterQualityNutrientsRatings")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityPesticidesRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityPesticidesRatings")>  _
        Public Property WaterQualityPesticidesRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
            Get
                Return Me._WaterQualityPesticidesRatings
            End Get
            Set
                ' Same replace-and-notify rule as the other collection setters.
                Me._WaterQualityPesticidesRatings = value
                Me.OnPropertyChanged("WaterQualityPesticidesRatings")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityMetalsRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityMetalsRatings")>  _
        Public Property WaterQualityMetalsRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
            Get
                Return Me._WaterQualityMetalsRatings
            End Get
            Set
                ' Listeners holding the old collection keep that instance; only the property now
                ' points at the new one.
                Me._WaterQualityMetalsRatings = value
                Me.OnPropertyChanged("WaterQualityMetalsRatings")
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property WaterQualityRatings in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatings")>  _
        Public Property WaterQualityRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
            Get
                Return Me._WaterQualityRatings
            End Get
            Set
                ' Notification names the property string exactly, which binding code matches
                ' against property names.
                Me._WaterQualityRatings = value
                Me.OnPropertyChanged("WaterQualityRatings")
            End Set
        End Property
        
        ''' <summary>
        ''' Implements INotifyPropertyChanged; every property setter in this class raises it through
        ''' OnPropertyChanged.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is the hidden delegate field Visual Basic declares for the
            ' event; checking it skips building event arguments when nobody is subscribed.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                ' The sender is this entity and the argument carries the property name exactly as
                ' passed by the setter.
                RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub
    End Class
    
    '''<summary>
    '''There are no comments for WaterQualityRecordSingle in the schema.
    '''</summary>
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRecordSingle")>  _
    Public Class WaterQualityRecordSingle
        Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of WaterQualityRecord)
        
        ''' <summary>
        ''' Cached single-entity query for the Station navigation, built on first read of Station.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _Station As StationSingle
        
        ''' <summary>
        ''' Each rating navigation has its own cache field, so WaterQualityRatingMetals and
        ''' WaterQualityRatingNutrients return distinct query objects even if the service links them
        ''' to the same rating.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRatingMetals As WaterQualityRatingSingle
        
        ''' <summary>
        ''' Filled lazily by WaterQualityRatingNutrients, once per instance.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRatingNutrients As WaterQualityRatingSingle
        
        ''' <summary>
        ''' Filled lazily by WaterQualityRatingPesticides, once per instance.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRatingPesticides As WaterQualityRatingSingle
        
        ''' <summary>
        ''' Filled lazily by WaterQualityRatingBacterial, once per instance.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRatingBacterial As WaterQualityRatingSingle
        
        ''' <summary>
        ''' Filled lazily by WaterQualityRating, whose segment carries no category name.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
        Private _WaterQualityRating As WaterQualityRatingSingle
        
        '''<summary>
        '''Initialize a new WaterQualityRecordSingle object.
        '''</summary>
        Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String)
            ' The path names the single record this object addresses; every navigation property
            ' below extends it.
            MyBase.New(context, path)
        End Sub
        
        '''<summary>
        '''Initialize a new WaterQualityRecordSingle object.
        '''</summary>
        Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
            ' When isComposable is False, all six navigation properties of this class throw
            ' NotSupportedException.
            MyBase.New(context, path, isComposable)
        End Sub
        
        '''<summary>
        '''Initialize a new WaterQualityRecordSingle object.
        '''</summary>
        Public Sub New(ByVal query As Microsoft.OData.Client.DataServiceQuerySingle(Of WaterQualityRecord))
            ' Wraps an existing single-entity query of WaterQualityRecord so its navigation
            ' properties become available.
            MyBase.New(query)
        End Sub
        
        '''<summary>
        '''There are no comments for Station in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
        Public ReadOnly Property Station() As StationSingle
            Get
                ' Checked before the cache, so a non-composable instance never creates a
                ' StationSingle.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._Station Is Nothing) Then
                    ' Built with the same context and this object's path extended by the Station
                    ' segment, so the station query is executed through the same context.
                    Me._Station = New StationSingle(MyBase.Context, Me.GetPath("Station"))
                End If
                Return Me._Station
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for WaterQualityRatingMetals in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingMetals")>  _
        Public ReadOnly Property WaterQualityRatingMetals() As WaterQualityRatingSingle
            Get
                ' Same composability rule as the other navigation getters.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityRatingMetals Is Nothing) Then
                    ' The result is a WaterQualityRatingSingle, so paths can chain across both
                    ' query classes; for a record path P, reading WaterQualityRatingMetals and
                    ' then WaterQualityMetalsRatings addresses P, then WaterQualityRatingMetals,
                    ' then WaterQualityMetalsRatings.
                    Me._WaterQualityRatingMetals = New WaterQualityRatingSingle(MyBase.Context, Me.GetPath("WaterQualityRatingMetals"))
                End If
                Return Me._WaterQualityRatingMetals
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for WaterQualityRatingNutrients in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingNutrients")>  _
        Public ReadOnly Property WaterQualityRatingNutrients() As WaterQualityRatingSingle
            Get
                ' Throws with the same message as every other navigation getter in this file.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityRatingNutrients Is Nothing) Then
                    ' The new rating query uses the two-argument constructor, so it gets no
                    ' explicit composability flag from here.
                    Me._WaterQualityRatingNutrients = New WaterQualityRatingSingle(MyBase.Context, Me.GetPath("WaterQualityRatingNutrients"))
                End If
                Return Me._WaterQualityRatingNutrients
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for WaterQualityRatingPesticides in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingPesticides")>  _
        Public ReadOnly Property WaterQualityRatingPesticides() As WaterQualityRatingSingle
            Get
                ' Guard first, then cache, in the same order as every navigation property.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityRatingPesticides Is Nothing) Then
                    ' Path is this record's path plus the WaterQualityRatingPesticides segment,
                    ' bound to the shared context.
                    Me._WaterQualityRatingPesticides = New WaterQualityRatingSingle(MyBase.Context, Me.GetPath("WaterQualityRatingPesticides"))
                End If
                Return Me._WaterQualityRatingPesticides
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for WaterQualityRatingBacterial in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingBacterial")>  _
        Public ReadOnly Property WaterQualityRatingBacterial() As WaterQualityRatingSingle
            Get
                ' A non-composable record query cannot reach its bacterial rating.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityRatingBacterial Is Nothing) Then
                    ' Cached after the first read, so later reads return this same
                    ' WaterQualityRatingSingle.
                    Me._WaterQualityRatingBacterial = New WaterQualityRatingSingle(MyBase.Context, Me.GetPath("WaterQualityRatingBacterial"))
                End If
                Return Me._WaterQualityRatingBacterial
            End Get
        End Property
        
        '''<summary>
        '''There are no comments for WaterQualityRating in the schema.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
         Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRating")>  _
        Public ReadOnly Property WaterQualityRating() As WaterQualityRatingSingle
            Get
                ' Same guard applies to the uncategorized rating navigation.
                If Not Me.IsComposable Then
                    Throw New System.NotSupportedException("The previous function is not composable.")
                End If
                If (Me._WaterQualityRating Is Nothing) Then
                    ' Uses the WaterQualityRating segment; from the returned object,
                    ' WaterQualityRatings would address this record's path, then
                    ' WaterQualityRating, then WaterQualityRatings.
                    Me._WaterQualityRating = New WaterQualityRatingSingle(MyBase.Context, Me.GetPath("WaterQualityRating"))
                End If
                Return Me._WaterQualityRating
            End Get
        End Property
    End Class
End Namespace
