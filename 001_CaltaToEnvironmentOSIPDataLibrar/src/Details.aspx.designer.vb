Option Strict On
Option Explicit On


Partial Public Class _Details

End Class
