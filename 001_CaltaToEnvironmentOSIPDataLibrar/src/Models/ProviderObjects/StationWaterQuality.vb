' Holds one station's water quality values for a single variable; Unit defaults to an empty
' string.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects

Namespace Models.ProviderObjects
Public Class StationWaterQuality
    Property StationName As String

    Property VariableName As String

    Property Unit As String = String.Empty

    Property Values As List(Of WaterQualityValue)
End Class
End Namespace
