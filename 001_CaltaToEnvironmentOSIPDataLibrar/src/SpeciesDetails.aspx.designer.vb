Option Strict On
Option Explicit On


Partial Public Class _SpeciesDetails

End Class
