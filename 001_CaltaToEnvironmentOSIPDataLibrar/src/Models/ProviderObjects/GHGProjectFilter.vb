Imports CaltaTo.Environment.OSIP.DataLibrary.Data
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace Models.ProviderObjects
''' <summary>
''' MinYear and MaxYear are plain Integers, so an unset range reads as 0, not Nothing.
''' </summary>
Public Class GHGProjectFilter
    ''' <summary>
    ''' Minimum year for a project (min year of project's GHG reports).
    ''' </summary>
    Public Property MinYear As Integer

    ''' <summary>
    ''' maximum year for a project (max year of project's GHG reports).
    ''' </summary>
    Public Property MaxYear As Integer

    Public Property Projects As List(Of Project)
End Class
End Namespace
