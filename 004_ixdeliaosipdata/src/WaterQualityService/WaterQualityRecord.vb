' Defines the client-side entity for one record of the WaterQualityRecords set in the
' water-quality OData service, keyed by Id. Every property follows one pattern. The getter returns
' a private field, and the setter writes that field and then calls OnPropertyChanged with the
' property's name. OnPropertyChanged raises PropertyChanged only when a handler is attached. The
' scalar properties hold station identity, a reporting period, four sub-index values with their
' rating codes, and an overall index with its code. Station and the five rating properties hold
' related entities. Instances come from service responses or from CreateWaterQualityRecord.
Imports System.ComponentModel


Namespace WaterQualityService
''' <summary>
''' The key and entity set attributes let the OData client address an instance by its Id within the
''' WaterQualityRecords set. The OriginalName attributes here and on each property give the names
''' used on the wire, so a VB member can be renamed without changing the wire name as long as its
''' attribute string stays the same.
''' </summary>
<Global.Microsoft.OData.Client.KeyAttribute("Id")> _
<Global.Microsoft.OData.Client.EntitySetAttribute("WaterQualityRecords")> _
<Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRecord")> _
Public Class WaterQualityRecord
    Inherits Global.Microsoft.OData.Client.BaseEntityType
    Implements INotifyPropertyChanged
    
    '''<summary>
    '''Create a new WaterQualityRecord object.
    '''</summary>
    '''<param name="ID">Initial value of Id.</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Public Shared Function CreateWaterQualityRecord(ByVal ID As Integer) As WaterQualityRecord
        ' Only the key is set. Every other scalar stays Nothing, and every related entity stays
        ' Nothing.
        Dim waterQualityRecord As New WaterQualityRecord()
        ' The object is brand new and has no subscribers yet, so the notification raised by the Id
        ' setter reaches no handler and only the field changes.
        waterQualityRecord.Id = ID
        Return waterQualityRecord
    End Function
    
    '''<summary>
    '''There are no comments for Property StationNo in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("StationNo")>  _
    Public Property StationNo() As String
        Get
            ' A plain string returned as stored, with no trimming or validation. Nothing is a
            ' possible value.
            Return Me._StationNo
        End Get
        Set
            ' The setter does not compare against the old value, so assigning the same value again
            ' still raises PropertyChanged.
            Me._StationNo = value
            ' The string must match the property name exactly. Listeners such as bound controls go
            ' by this string, so a rename that misses it leaves them unaware of changes to
            ' StationNo.
            Me.OnPropertyChanged("StationNo")
        End Set
    End Property
    ''' <summary>
    ''' Writing this field directly instead of through StationNo updates the value but skips the
    ''' change notification.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationNo As String
    
    '''<summary>
    '''There are no comments for Property StationName in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("StationName")>  _
    Public Property StationName() As String
        Get
            Return Me._StationName
        End Get
        Set
            ' Kept apart from the Station navigation property; setting one does not update the
            ' other.
            Me._StationName = value
            Me.OnPropertyChanged("StationName")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _StationName As String
    
    '''<summary>
    '''There are no comments for Property PeriodStartYear in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PeriodStartYear")>  _
    Public Property PeriodStartYear() As Global.System.Nullable(Of Integer)
        Get
            ' Nullable: HasValue is False when no start year was supplied, and reading Value then
            ' throws InvalidOperationException, so check HasValue first.
            Return Me._PeriodStartYear
        End Get
        Set
            Me._PeriodStartYear = value
            Me.OnPropertyChanged("PeriodStartYear")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _PeriodStartYear As Global.System.Nullable(Of Integer)
    
    '''<summary>
    '''There are no comments for Property PeriodEndYear in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PeriodEndYear")>  _
    Public Property PeriodEndYear() As Global.System.Nullable(Of Integer)
        Get
            Return Me._PeriodEndYear
        End Get
        Set
            ' Nothing ties this value to PeriodStartYear, so an end year earlier than the start
            ' year is stored as given.
            Me._PeriodEndYear = value
            Me.OnPropertyChanged("PeriodEndYear")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _PeriodEndYear As Global.System.Nullable(Of Integer)
    
    '''<summary>
    '''There are no comments for Property Period in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Period")>  _
    Public Property Period() As String
        Get
            Return Me._Period
        End Get
        Set
            ' Period and PeriodAbbreviation are separate strings, and neither is derived from the
            ' start and end years above.
            Me._Period = value
            Me.OnPropertyChanged("Period")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Period As String
    
    '''<summary>
    '''There are no comments for Property PeriodAbbreviation in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PeriodAbbreviation")>  _
    Public Property PeriodAbbreviation() As String
        Get
            Return Me._PeriodAbbreviation
        End Get
        Set
            ' Stored as given, with no check that it abbreviates the current Period.
            Me._PeriodAbbreviation = value
            Me.OnPropertyChanged("PeriodAbbreviation")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _PeriodAbbreviation As String
    
    '''<summary>
    '''There are no comments for Property MetalsIndex in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("MetalsIndex")>  _
    Public Property MetalsIndex() As Global.System.Nullable(Of Decimal)
        Get
            ' Decimal, unlike the Integer WaterQualityIndex, so fractional sub-index values keep
            ' their precision; Nothing means no value was supplied.
            Return Me._MetalsIndex
        End Get
        Set
            Me._MetalsIndex = value
            Me.OnPropertyChanged("MetalsIndex")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _MetalsIndex As Global.System.Nullable(Of Decimal)
    
    '''<summary>
    '''There are no comments for Property NutrientsIndex in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NutrientsIndex")>  _
    Public Property NutrientsIndex() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._NutrientsIndex
        End Get
        Set
            ' Same nullable decimal pattern as MetalsIndex; a change notifies under the name
            ' NutrientsIndex.
            Me._NutrientsIndex = value
            Me.OnPropertyChanged("NutrientsIndex")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _NutrientsIndex As Global.System.Nullable(Of Decimal)
    
    '''<summary>
    '''There are no comments for Property BacterialIndex in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BacterialIndex")>  _
    Public Property BacterialIndex() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._BacterialIndex
        End Get
        Set
            ' Same nullable decimal pattern as MetalsIndex; a change notifies under the name
            ' BacterialIndex.
            Me._BacterialIndex = value
            Me.OnPropertyChanged("BacterialIndex")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _BacterialIndex As Global.System.Nullable(Of Decimal)
    
    '''<summary>
    '''There are no comments for Property PesticidesIndex in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PesticidesIndex")>  _
    Public Property PesticidesIndex() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._PesticidesIndex
        End Get
        Set
            ' Same nullable decimal pattern as MetalsIndex; a change notifies under the name
            ' PesticidesIndex.
            Me._PesticidesIndex = value
            Me.OnPropertyChanged("PesticidesIndex")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _PesticidesIndex As Global.System.Nullable(Of Decimal)
    
    '''<summary>
    '''There are no comments for Property WaterQualityIndex in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityIndex")>  _
    Public Property WaterQualityIndex() As Global.System.Nullable(Of Integer)
        Get
            ' Nullable Integer, so an overall index carries no fractional part. Nothing when
            ' absent.
            Return Me._WaterQualityIndex
        End Get
        Set
            Me._WaterQualityIndex = value
            Me.OnPropertyChanged("WaterQualityIndex")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityIndex As Global.System.Nullable(Of Integer)
    
    '''<summary>
    '''There are no comments for Property MetalsRatingCode in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("MetalsRatingCode")>  _
    Public Property MetalsRatingCode() As String
        Get
            Return Me._MetalsRatingCode
        End Get
        Set
            ' Held as text and not looked up against WaterQualityRatingMetals here, so on the
            ' client the code and the related rating entity can differ until both are set.
            Me._MetalsRatingCode = value
            Me.OnPropertyChanged("MetalsRatingCode")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _MetalsRatingCode As String
    
    '''<summary>
    '''There are no comments for Property NutrientsRatingCode in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("NutrientsRatingCode")>  _
    Public Property NutrientsRatingCode() As String
        Get
            Return Me._NutrientsRatingCode
        End Get
        Set
            ' Text counterpart of the WaterQualityRatingNutrients reference; setting either leaves
            ' the other unchanged.
            Me._NutrientsRatingCode = value
            Me.OnPropertyChanged("NutrientsRatingCode")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _NutrientsRatingCode As String
    
    '''<summary>
    '''There are no comments for Property BacterialRatingCode in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("BacterialRatingCode")>  _
    Public Property BacterialRatingCode() As String
        Get
            Return Me._BacterialRatingCode
        End Get
        Set
            ' Text counterpart of the WaterQualityRatingBacterial reference; setting either leaves
            ' the other unchanged.
            Me._BacterialRatingCode = value
            Me.OnPropertyChanged("BacterialRatingCode")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _BacterialRatingCode As String
    
    '''<summary>
    '''There are no comments for Property PesticidesRatingCode in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("PesticidesRatingCode")>  _
    Public Property PesticidesRatingCode() As String
        Get
            Return Me._PesticidesRatingCode
        End Get
        Set
            ' Text counterpart of the WaterQualityRatingPesticides reference; setting either
            ' leaves the other unchanged.
            Me._PesticidesRatingCode = value
            Me.OnPropertyChanged("PesticidesRatingCode")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _PesticidesRatingCode As String
    
    '''<summary>
    '''There are no comments for Property WaterQualityIndexRatingCode in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityIndexRatingCode")>  _
    Public Property WaterQualityIndexRatingCode() As String
        Get
            Return Me._WaterQualityIndexRatingCode
        End Get
        Set
            ' Text counterpart of the WaterQualityRating reference; setting either leaves the
            ' other unchanged.
            Me._WaterQualityIndexRatingCode = value
            Me.OnPropertyChanged("WaterQualityIndexRatingCode")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityIndexRatingCode As String
    
    '''<summary>
    '''There are no comments for Property Id in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Id")>  _
    Public Property Id() As Integer
        Get
            ' Id is a plain Integer rather than Nullable, so an Id that was never set reads as 0
            ' instead of Nothing.
            Return Me._Id
        End Get
        Set
            ' Id is the value the client uses to address this record. CreateWaterQualityRecord is
            ' the one shown place that sets it at creation.
            Me._Id = value
            Me.OnPropertyChanged("Id")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Id As Integer
    
    '''<summary>
    '''There are no comments for Property Station in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("Station")>  _
    Public Property Station() As Global.ixdelia.osip.data.WaterQualityService.Station
        Get
            ' The type is written with its full namespace because a property named Station shares
            ' its name with the type. Inside this class, the bare name Station refers to the
            ' property.
            Return Me._Station
        End Get
        Set
            ' A navigation reference: it stays Nothing unless the related Station is loaded with
            ' the record, for example through an $expand, or is assigned here.
            Me._Station = value
            Me.OnPropertyChanged("Station")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _Station As Global.ixdelia.osip.data.WaterQualityService.Station
    
    '''<summary>
    '''There are no comments for Property WaterQualityRatingMetals in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingMetals")>  _
    Public Property WaterQualityRatingMetals() As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
        Get
            ' One of five references to WaterQualityRating entities. Each is an independent
            ' property, so the same rating entity can be held by several of them at once.
            Return Me._WaterQualityRatingMetals
        End Get
        Set
            Me._WaterQualityRatingMetals = value
            Me.OnPropertyChanged("WaterQualityRatingMetals")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatingMetals As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
    
    '''<summary>
    '''There are no comments for Property WaterQualityRatingNutrients in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingNutrients")>  _
    Public Property WaterQualityRatingNutrients() As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
        Get
            Return Me._WaterQualityRatingNutrients
        End Get
        Set
            ' Like WaterQualityRatingMetals, it stays Nothing until a related rating is loaded or
            ' assigned.
            Me._WaterQualityRatingNutrients = value
            Me.OnPropertyChanged("WaterQualityRatingNutrients")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatingNutrients As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
    
    '''<summary>
    '''There are no comments for Property WaterQualityRatingPesticides in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingPesticides")>  _
    Public Property WaterQualityRatingPesticides() As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
        Get
            Return Me._WaterQualityRatingPesticides
        End Get
        Set
            ' Like WaterQualityRatingMetals, it stays Nothing until a related rating is loaded or
            ' assigned.
            Me._WaterQualityRatingPesticides = value
            Me.OnPropertyChanged("WaterQualityRatingPesticides")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatingPesticides As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
    
    '''<summary>
    '''There are no comments for Property WaterQualityRatingBacterial in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRatingBacterial")>  _
    Public Property WaterQualityRatingBacterial() As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
        Get
            Return Me._WaterQualityRatingBacterial
        End Get
        Set
            ' Like WaterQualityRatingMetals, it stays Nothing until a related rating is loaded or
            ' assigned.
            Me._WaterQualityRatingBacterial = value
            Me.OnPropertyChanged("WaterQualityRatingBacterial")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRatingBacterial As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
    
    '''<summary>
    '''There are no comments for Property WaterQualityRating in the schema.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0"),  _
     Global.Microsoft.OData.Client.OriginalNameAttribute("WaterQualityRating")>  _
    Public Property WaterQualityRating() As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
        Get
            ' The property shares its name with its type, and inside this class the bare name
            ' refers to the property. That is why the type is fully qualified in this declaration
            ' and in its field.
            Return Me._WaterQualityRating
        End Get
        Set
            ' Stores the related overall rating; WaterQualityIndex and WaterQualityIndexRatingCode
            ' are not recalculated from it.
            Me._WaterQualityRating = value
            Me.OnPropertyChanged("WaterQualityRating")
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Private _WaterQualityRating As Global.ixdelia.osip.data.WaterQualityService.WaterQualityRating
    
    '''<summary>
    '''This event is raised when the value of the property is changed
    '''</summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    '''<summary>
    '''The value of the property is changed
    '''</summary>
    '''<param name="property">property name</param>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.OData.Client.Design.T4", "2.4.0")>  _
    Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
        ' PropertyChangedEvent is the hidden field VB creates for the PropertyChanged event. It is
        ' Nothing until a handler subscribes, and in that case no event arguments are built.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' Handlers run on the calling thread inside the setter, after the field has already
            ' been written, so a handler that reads the property sees the new value.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs([property]))
        End If
    End Sub
End Class
End Namespace
