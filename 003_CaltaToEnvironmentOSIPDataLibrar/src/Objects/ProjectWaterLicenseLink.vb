' Ties a project, by name and integer ProjectKey, to one water license number and its link, along
' with operator, status and industry descriptors.
Namespace Objects
    Public Class ProjectWaterLicenseLink
        Public Property ProjectName() As String
        Public Property [Operator]() As String
        Public Property Includes() As String
        Public Property IndustryType() As String
        Public Property Status() As String
        Public Property LicenseNumber() As String
        Public Property Link() As String
        Public Property ProjectKey() As Integer
    End Class
End Namespace
