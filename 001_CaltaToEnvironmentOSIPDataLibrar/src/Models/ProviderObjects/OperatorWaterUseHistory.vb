' Carries an operator's water use history records together with the operator name and a project
' id.
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.OilSandsApi

Namespace Models.ProviderObjects
Public Class OperatorWaterUseHistory

    Public Property WaterUseHistory As List(Of OperatorWaterUse)

    Public Property OperatorName As String

    Public Property ProjectId As String
End Class
End Namespace
