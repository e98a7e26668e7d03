' Builds typed OData client queries and an entity class for water quality ratings and their
' records. WaterQualityRating holds one rating row, keyed by Code, plus five collections of
' WaterQualityRecord. The two Single classes each wrap a query path that resolves to one entity,
' and their properties extend that path by one navigation segment. For a collection the result is
' a DataServiceQuery made by the shared context; for a single-valued link it is another Single
' object. Chaining these properties builds nested paths over the same DataServiceContext, and
' nothing is sent to the service until a query is executed or enumerated.
Option Strict Off
Imports System
Imports System.ComponentModel
Imports Microsoft.OData.Client

Namespace WaterQualityService
''' <summary>
''' Query for at most one WaterQualityRating, such as one addressed by key, whose properties reach
''' five record collections. Each collection segment name is passed as a literal string, so it must
''' match the service's navigation name exactly.
''' </summary>
<Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingSingle")>  _
Public Class WaterQualityRatingSingle
    Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of WaterQualityRating)
    
    ''' <summary>
    ''' Cache for the bacterial records query. It stays Nothing until the property is first read,
    ''' and later reads return the same object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityBacterialRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityNutrientsRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityPesticidesRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityMetalsRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatings As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
    
    ''' <summary>
    ''' Hands context and path straight to the base class. Nothing here checks that the path names a
    ''' real resource, and the new query is composable.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String)
        MyBase.New(context, path)
    End Sub
    
    ''' <summary>
    ''' With isComposable False, every navigation property on this instance throws
    ''' NotSupportedException instead of extending the path.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
        MyBase.New(context, path, isComposable)
    End Sub
    
    ''' <summary>
    ''' Wraps an existing single-entity query of the same element type, reusing its context and
    ''' path.
    ''' </summary>
    Public Sub New(ByVal query As Microsoft.OData.Client.DataServiceQuerySingle(Of WaterQualityRating))
        MyBase.New(query)
    End Sub
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityBacterialRatings")>  _
    Public ReadOnly Property WaterQualityBacterialRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        Get
            ' The composability check runs before the cache lookup. A non-composable instance
            ' therefore throws on every read and never fills its cache.
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityBacterialRatings Is Nothing) Then
                ' GetPath appends the segment to this query's own path. For example, a rating path
                ' of WaterQualityRatings('A') becomes
                ' WaterQualityRatings('A')/WaterQualityBacterialRatings. The context then turns
                ' that relative path into a deferred query for WaterQualityRecord.
                Me._WaterQualityBacterialRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(MyBase.GetPath("WaterQualityBacterialRatings"))
            End If
            Return Me._WaterQualityBacterialRatings
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityNutrientsRatings")>  _
    Public ReadOnly Property WaterQualityNutrientsRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityNutrientsRatings Is Nothing) Then
                ' The same lazy build for the nutrients segment. All five record collections share
                ' the element type WaterQualityRecord and differ only in segment name.
                Me._WaterQualityNutrientsRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(MyBase.GetPath("WaterQualityNutrientsRatings"))
            End If
            Return Me._WaterQualityNutrientsRatings
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityPesticidesRatings")>  _
    Public ReadOnly Property WaterQualityPesticidesRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityPesticidesRatings Is Nothing) Then
                ' Pesticides segment, cached in its own field, so reading one collection never
                ' creates the others.
                Me._WaterQualityPesticidesRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(MyBase.GetPath("WaterQualityPesticidesRatings"))
            End If
            Return Me._WaterQualityPesticidesRatings
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityMetalsRatings")>  _
    Public ReadOnly Property WaterQualityMetalsRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityMetalsRatings Is Nothing) Then
                ' Metals segment, built and cached the same way.
                Me._WaterQualityMetalsRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(MyBase.GetPath("WaterQualityMetalsRatings"))
            End If
            Return Me._WaterQualityMetalsRatings
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatings")>  _
    Public ReadOnly Property WaterQualityRatings() As Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord)
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityRatings Is Nothing) Then
                ' This segment shares its name with the entity set in the EntitySet attribute
                ' below, but here it is appended to this rating's path rather than used at the
                ' service root.
                Me._WaterQualityRatings = MyBase.Context.CreateQuery(Of WaterQualityRecord)(MyBase.GetPath("WaterQualityRatings"))
            End If
            Return Me._WaterQualityRatings
        End Get
    End Property
End Class

''' <summary>
''' Entity for one rating row. EntitySet gives the set name the context uses for this type, and Key
''' marks Code as the identifying property. Code therefore needs a value before the entity can be
''' told apart from others of its type.
''' </summary>
<Microsoft.OData.Client.EntitySetAttribute("WaterQualityRatings"),  _
 Microsoft.OData.Client.KeyAttribute("Code"),  _
 Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRating")>  _
Public Class WaterQualityRating
    Inherits Microsoft.OData.Client.BaseEntityType
    Implements System.ComponentModel.INotifyPropertyChanged
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Name As String
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Description As String
    
    ''' <summary>
    ''' Lower bound of the rating as a nullable Integer. Nothing means no value was set or received,
    ''' and nothing here checks it against MaxValue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _MinValue As Global.System.Nullable(Of Integer)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _MaxValue As Global.System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Kept as free text; the setter does not check its format.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WebColor As String
    
    ''' <summary>
    ''' Key value; it is also the only value the factory method sets.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Code As String
    
    ''' <summary>
    ''' Starts as an empty collection, with no context and TrackingMode.None. A new or loaded entity
    ''' therefore gives an empty list, not Nothing, unless a caller assigns Nothing through the
    ''' setter. The list does not track its own changes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityBacterialRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityNutrientsRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityPesticidesRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityMetalsRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatings As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord) = New Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)(Nothing, Microsoft.OData.Client.TrackingMode.None)
    
    ''' <summary>
    ''' Creates an entity with only its key filled; every other property stays Nothing or empty. The
    ''' PropertyChanged raised while Code is set reaches no handler, because none can be attached
    ''' yet.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Shared Function CreateWaterQualityRating(ByVal code As String) As WaterQualityRating
        Dim waterQualityRating As WaterQualityRating = New WaterQualityRating()
        waterQualityRating.Code = code
        Return waterQualityRating
    End Function
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("Name")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            Me._Name = value
            ' The event fires after the field is written, so handlers read the new value. It fires
            ' even when the new value equals the old one.
            Me.OnPropertyChanged("Name")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("Description")>  _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set
            Me._Description = value
            Me.OnPropertyChanged("Description")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("MinValue")>  _
    Public Property MinValue() As Global.System.Nullable(Of Integer)
        Get
            Return Me._MinValue
        End Get
        Set
            Me._MinValue = value
            ' Any value, including Nothing, is stored and announced; no range is enforced.
            Me.OnPropertyChanged("MinValue")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("MaxValue")>  _
    Public Property MaxValue() As Global.System.Nullable(Of Integer)
        Get
            Return Me._MaxValue
        End Get
        Set
            Me._MaxValue = value
            Me.OnPropertyChanged("MaxValue")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WebColor")>  _
    Public Property WebColor() As String
        Get
            Return Me._WebColor
        End Get
        Set
            Me._WebColor = value
            Me.OnPropertyChanged("WebColor")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("Code")>  _
    Public Property Code() As String
        Get
            Return Me._Code
        End Get
        Set
            Me._Code = value
            ' Replacing the key here only stores the new string and raises the event. The setter
            ' does nothing to keep the old and new key in step with any copy the context holds.
            Me.OnPropertyChanged("Code")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityBacterialRatings")>  _
    Public Property WaterQualityBacterialRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
        Get
            Return Me._WaterQualityBacterialRatings
        End Get
        Set
            Me._WaterQualityBacterialRatings = value
            ' Swapping the whole collection raises one change for this property. Items in the old
            ' collection are not moved or copied, and handlers see only the new reference.
            Me.OnPropertyChanged("WaterQualityBacterialRatings")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityNutrientsRatings")>  _
    Public Property WaterQualityNutrientsRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
        Get
            Return Me._WaterQualityNutrientsRatings
        End Get
        Set
            Me._WaterQualityNutrientsRatings = value
            ' Same replace-and-notify behaviour as the other collection setters.
            Me.OnPropertyChanged("WaterQualityNutrientsRatings")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityPesticidesRatings")>  _
    Public Property WaterQualityPesticidesRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
        Get
            Return Me._WaterQualityPesticidesRatings
        End Get
        Set
            Me._WaterQualityPesticidesRatings = value
            ' Same replace-and-notify behaviour; Nothing is accepted and later reads return
            ' Nothing.
            Me.OnPropertyChanged("WaterQualityPesticidesRatings")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityMetalsRatings")>  _
    Public Property WaterQualityMetalsRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
        Get
            Return Me._WaterQualityMetalsRatings
        End Get
        Set
            Me._WaterQualityMetalsRatings = value
            ' Same replace-and-notify behaviour as the setters above.
            Me.OnPropertyChanged("WaterQualityMetalsRatings")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatings")>  _
    Public Property WaterQualityRatings() As Microsoft.OData.Client.DataServiceCollection(Of WaterQualityRecord)
        Get
            Return Me._WaterQualityRatings
        End Get
        Set
            Me._WaterQualityRatings = value
            ' Same replace-and-notify behaviour as the setters above.
            Me.OnPropertyChanged("WaterQualityRatings")
        End Set
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' Sends Me as the sender and the property name as given. With no handlers attached,
        ' RaiseEvent does nothing. Because the method is Overridable, a subclass can intercept
        ' every setter's notification in one place.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
    End Sub
End Class

''' <summary>
''' Query for one WaterQualityRecord. Its properties lead to the record's Station and to five single
''' rating queries, each one a WaterQualityRatingSingle that can itself be navigated further.
''' </summary>
<Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRecordSingle")>  _
Public Class WaterQualityRecordSingle
    Inherits Microsoft.OData.Client.DataServiceQuerySingle(Of WaterQualityRecord)
    
    ''' <summary>
    ''' Cache for the Station query. It is filled on first read and returned unchanged afterwards.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Station As StationSingle
    
    ''' <summary>
    ''' The five rating caches below each hold their own WaterQualityRatingSingle, though all point
    ''' at the same entity type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatingMetals As WaterQualityRatingSingle
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatingNutrients As WaterQualityRatingSingle
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatingPesticides As WaterQualityRatingSingle
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatingBacterial As WaterQualityRatingSingle
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRating As WaterQualityRatingSingle
    
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String)
        MyBase.New(context, path)
    End Sub
    
    ''' <summary>
    ''' Same composability rule as the rating query: when False, the navigation properties throw.
    ''' </summary>
    Public Sub New(ByVal context As Microsoft.OData.Client.DataServiceContext, ByVal path As String, ByVal isComposable As Boolean)
        MyBase.New(context, path, isComposable)
    End Sub
    
    Public Sub New(ByVal query As Microsoft.OData.Client.DataServiceQuerySingle(Of WaterQualityRecord))
        MyBase.New(query)
    End Sub
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
    Public ReadOnly Property Station() As StationSingle
        Get
            ' Checked before the cache, so a non-composable record query throws on every read.
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._Station Is Nothing) Then
                ' A single-valued link becomes a new Single object over the same context rather
                ' than a DataServiceQuery, so the caller can keep navigating from it.
                Me._Station = New StationSingle(MyBase.Context, MyBase.GetPath("Station"))
            End If
            Return Me._Station
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingMetals")>  _
    Public ReadOnly Property WaterQualityRatingMetals() As WaterQualityRatingSingle
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityRatingMetals Is Nothing) Then
                ' The result is a composable rating query. For example,
                ' record.WaterQualityRatingMetals.WaterQualityRatings extends the path to
                ' .../WaterQualityRatingMetals/WaterQualityRatings.
                Me._WaterQualityRatingMetals = New WaterQualityRatingSingle(MyBase.Context, MyBase.GetPath("WaterQualityRatingMetals"))
            End If
            Return Me._WaterQualityRatingMetals
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingNutrients")>  _
    Public ReadOnly Property WaterQualityRatingNutrients() As WaterQualityRatingSingle
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityRatingNutrients Is Nothing) Then
                ' Nutrients link, built lazily on the same pattern and kept separate from the
                ' other four.
                Me._WaterQualityRatingNutrients = New WaterQualityRatingSingle(MyBase.Context, MyBase.GetPath("WaterQualityRatingNutrients"))
            End If
            Return Me._WaterQualityRatingNutrients
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingPesticides")>  _
    Public ReadOnly Property WaterQualityRatingPesticides() As WaterQualityRatingSingle
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityRatingPesticides Is Nothing) Then
                ' Pesticides link, cached independently of the other rating links.
                Me._WaterQualityRatingPesticides = New WaterQualityRatingSingle(MyBase.Context, MyBase.GetPath("WaterQualityRatingPesticides"))
            End If
            Return Me._WaterQualityRatingPesticides
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingBacterial")>  _
    Public ReadOnly Property WaterQualityRatingBacterial() As WaterQualityRatingSingle
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityRatingBacterial Is Nothing) Then
                ' Bacterial link, built and cached the same way as the others.
                Me._WaterQualityRatingBacterial = New WaterQualityRatingSingle(MyBase.Context, MyBase.GetPath("WaterQualityRatingBacterial"))
            End If
            Return Me._WaterQualityRatingBacterial
        End Get
    End Property
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    <Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRating")>  _
    Public ReadOnly Property WaterQualityRating() As WaterQualityRatingSingle
        Get
            If Not Me.IsComposable Then
                Throw New System.NotSupportedException("The previous function is not composable.")
            End If
            If (Me._WaterQualityRating Is Nothing) Then
                ' Appended as the WaterQualityRating segment. Its rating query is separate from
                ' the four category-specific links above.
                Me._WaterQualityRating = New WaterQualityRatingSingle(MyBase.Context, MyBase.GetPath("WaterQualityRating"))
            End If
            Return Me._WaterQualityRating
        End Get
    End Property
End Class
End Namespace
