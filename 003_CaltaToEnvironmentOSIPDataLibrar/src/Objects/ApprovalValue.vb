' Pairs a nullable decimal value with the integer id of an approval.
Namespace Objects
Public Class ApprovalValue

    Public Property Value As System.Decimal?
    Public Property ApprovalId As Int32

End Class
End Namespace
