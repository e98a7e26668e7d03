' Stand-in for ASP.NET's chart control (System.Web.UI.DataVisualization.Charting), which Mono
' lacks. A renderer: it holds the members the data library site calls.
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.System.Web.UI.DataVisualization.Charting

    Public Enum ImageStorageMode
        UseHttpHandler
        UseImageLocation
    End Enum

    Public Enum BorderSkinStyle
        None
        Emboss
        Raised
        Sunken
    End Enum

    Public Enum ChartDashStyle
        NotSet
        Dash
        DashDot
        DashDotDot
        Dot
        Solid
    End Enum

    Public Class Title
        Public Property Name As String
        Public Property Text As String
        Public Property Font As Font
    End Class

    Public Class LabelStyle
        Public Property Font As Font
    End Class

    Public Class Axis
        Public Property Title As String
        Public Property TitleFont As Font
        Public Property LabelStyle As New LabelStyle
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis

        Public ReadOnly Property Axes As Axis()
            Get
                Return {AxisX, AxisY}
            End Get
        End Property
    End Class

    Public Class BorderSkin
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Class Chart
        Inherits WebControl

        Public Property ImageStorageMode As ImageStorageMode
        Public Property Titles As New List(Of Title)
        Public Property ChartAreas As New List(Of ChartArea)
        Public Property BorderSkin As New BorderSkin
        Public Property BorderlineWidth As Integer
        Public Property BorderlineColor As Color
        Public Property BorderlineDashStyle As ChartDashStyle
    End Class

End Namespace
