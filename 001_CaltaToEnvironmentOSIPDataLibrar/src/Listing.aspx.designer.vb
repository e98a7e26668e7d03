Option Strict On
Option Explicit On


Partial Public Class _Listing

End Class
