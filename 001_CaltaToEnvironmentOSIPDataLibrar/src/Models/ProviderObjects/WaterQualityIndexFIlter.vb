' Holds five on/off choices of which water quality indices to show; all start false, so callers
' turn on only the ones they want.
Namespace Models.ProviderObjects
    Public Class WaterQualityIndexFilter
        Public Property ShowWaterQualityIndex As Boolean = False
        Public Property ShowMetalsIndex As Boolean = False
        Public Property ShowPesticideIndex As Boolean = False
        Public Property ShowBacterialIndex As Boolean = False
        Public Property ShowNutrientIndex As Boolean = False
    End Class
End Namespace
