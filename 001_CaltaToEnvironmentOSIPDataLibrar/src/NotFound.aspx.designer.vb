Option Strict On
Option Explicit On


Partial Public Class _NotFound

End Class
