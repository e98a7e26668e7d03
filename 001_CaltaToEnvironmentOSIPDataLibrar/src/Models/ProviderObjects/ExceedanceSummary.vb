' Holds air quality exceedance counts and an optional date range; either end may be Nothing.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data

Namespace Models.ProviderObjects
Public Class ExceedanceSummary
    Property Exceedances As List(Of Objects.AQExceedanceCount)

    Property From As Date?

    Property [To] As Date?

End Class
End Namespace
