''' <summary>Stand-in for the enforcements service (/enforcements, OData V2, EnforcementsModel.*): model and rows from stubs/data/enforcements.</summary>
Public Class EnforcementsService
    Inherits V3Service

    Public Sub New()
        MyBase.New("/enforcements", "enforcements")
    End Sub
End Class
