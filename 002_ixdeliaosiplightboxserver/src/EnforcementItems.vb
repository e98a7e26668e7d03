' Carries a list of enforcement records (status date, penalty amount, legislation and summary)
' together with a CssPage string.
Imports System.Web.Configuration

Public Class EnforcementItems
    Public Enforcements As List(Of Enforcement)
    Public CssPage As String

    Public Class Enforcement
        Public StatusDate As DateTime
        Public PenaltyAmount As Decimal
        Public Legislation As String
        Public Summary As String
    End Class
End Class
