' Holds a list of OData link strings under one property.
Namespace Models.ProviderObjects
Public Class ODataLinks

    Property ODataLink As List(Of String)

End Class
End Namespace
