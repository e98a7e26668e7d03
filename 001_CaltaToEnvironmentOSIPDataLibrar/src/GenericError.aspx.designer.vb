Option Strict On
Option Explicit On


Partial Public Class _GenericError

End Class
