' Registers the ModuleData area. Its URLs take the form ModuleData/{controller}/{action}/{id}, so
' they reach the controllers under areas.moduledata.
Imports System.Web.Mvc

Namespace areas.moduledata
    Public Class ModuleDataAreaRegistration
        Inherits AreaRegistration

        Public Overrides ReadOnly Property AreaName() As String
            Get
                Return "ModuleData"
            End Get
        End Property

        Public Overrides Sub RegisterArea(ByVal context As AreaRegistrationContext)
            ' If the action segment is omitted it defaults to Index, and an omitted id defaults to
            ' an empty string.
            context.MapRoute("ModuleData_default", "ModuleData/{controller}/{action}/{id}", _
                New With {.action = "Index", .id = ""} _
            )
        End Sub
    End Class
End Namespace
