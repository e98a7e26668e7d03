' Pairs a year with a nullable decimal intensity value for that year.
Namespace Objects
Public Class EmissionIntensity

    Public Property Year As Int32
    Public Property Intensity As System.Decimal?

End Class
End Namespace
