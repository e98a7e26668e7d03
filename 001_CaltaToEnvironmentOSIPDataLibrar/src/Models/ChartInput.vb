' Serializable chart request holding a view ID and its named parameters.
Imports System
Namespace Models
	<Serializable()>
	Public Class ChartInput
		Public Property ChartViewID As Integer = 0
		Public Property Parameters As List(Of Parameter) = New List(Of Parameter)
	End Class
End Namespace
