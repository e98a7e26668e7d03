Imports CaltaTo.Environment.OSIP.DataLibrary.Data

Namespace Models.ProviderObjects
Public Class StationWaterQualityIndexHistory

    Public Property StationName As String

    ''' <summary>
    ''' Backing field for Records, so that Years is recomputed only when Records is assigned; adding
    ''' to or removing from the list in place leaves Years unchanged.
    ''' </summary>
    Private _Records As List(Of Data.WaterQualityService.WaterQualityRecord)
    Public Property Records As List(Of Data.WaterQualityService.WaterQualityRecord)
        Set(value As List(Of Data.WaterQualityService.WaterQualityRecord))
            ' Years is rebuilt from the distinct PeriodStartYear values, skipping records without
            ' one: 2010, 2010, none, 2011 gives 2010, 2011. Setting Nothing throws
            ' ArgumentNullException.
            _Records = value
            _Years = _Records.Where(Function(r) r.PeriodStartYear.HasValue).Select(Function(r) r.PeriodStartYear.Value).Distinct.ToList
        End Set
        Get
            Return _Records
        End Get
    End Property

    Public Property Ratings As List(Of Data.WaterQualityService.WaterQualityRating)

    ''' <summary>
    ''' Only the Records setter writes this, so it stays Nothing until Records is first assigned;
    ''' years keep their first-appearance order and are not sorted.
    ''' </summary>
    Public ReadOnly Property Years As List(Of Integer)

    ''' <summary>
    ''' Each instance starts with its own new filter instead of Nothing.
    ''' </summary>
    Public Property IndiciesToShow As New WaterQualityIndexFilter

End Class
End Namespace
