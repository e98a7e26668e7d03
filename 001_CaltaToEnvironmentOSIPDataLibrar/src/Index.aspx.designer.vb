Option Strict On
Option Explicit On


Partial Public Class _Index

End Class
