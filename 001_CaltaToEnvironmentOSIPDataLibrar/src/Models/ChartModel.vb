' Builds chart settings from an existing view model. The constructor copies the source's dataset
' view, data and data type, fills a twelve-color palette and a matching lighter palette, and reads
' optional pixel sizes from the "Width" and "Height" parameters. FormatChart then styles a Chart
' control, setting fonts, a border and, only when one was given, the width or height. Colors and
' LightColors line up by index, so entry i of one pairs with entry i of the other.
Imports System.Drawing
Imports System.Web.UI.DataVisualization.Charting
Imports System.Web.UI.WebControls

Namespace Models
Public Class ChartModel
    Inherits ViewModel

    Public Sub New(viewModel As ViewModel)
        Me.DatasetView = viewModel.DatasetView
        Me.Data = viewModel.Data
        Me.DataType = viewModel.DataType

        _Colors = New List(Of System.Drawing.Color)
        _LightColors = New List(Of System.Drawing.Color)

        _Colors.Add(System.Drawing.Color.FromArgb(55, 130, 238)) ' whiteblue
        _Colors.Add(System.Drawing.Color.FromArgb(252, 172, 55)) ' tangerine
        _Colors.Add(System.Drawing.Color.FromArgb(220, 54, 7)) ' crimson
        _Colors.Add(System.Drawing.Color.FromArgb(3, 89, 136)) ' rich blue
        _Colors.Add(System.Drawing.Color.FromArgb(184, 184, 184)) ' platinum
        _Colors.Add(System.Drawing.Color.FromArgb(20, 49, 94)) ' midnight blue
        _Colors.Add(System.Drawing.Color.FromArgb(255, 224, 120)) ' jasmine
        _Colors.Add(System.Drawing.Color.FromArgb(13, 147, 217)) ' star blue
        _Colors.Add(System.Drawing.Color.FromArgb(196, 96, 64)) ' copper
        _Colors.Add(System.Drawing.Color.FromArgb(0, 81, 215)) ' royal
        _Colors.Add(System.Drawing.Color.FromArgb(242, 205, 126)) ' warm tan
        _Colors.Add(System.Drawing.Color.FromArgb(69, 88, 118)) ' blue-gray


        For Each color In _Colors
            ' ControlPaint.LightLight gives a much paler tint of each base color.
            _LightColors.Add(System.Windows.Forms.ControlPaint.LightLight(color))
        Next

        ' If a parameter is missing or not numeric, its size stays Nothing and FormatChart keeps
        ' the chart's own size. A numeric string is converted with rounding, so "12.7" becomes 13.
        Dim widthParameter As Models.Parameter = viewModel.Parameters.GetParameter("Width")
        Dim heightParameter As Models.Parameter = viewModel.Parameters.GetParameter("Height")
        If widthParameter IsNot Nothing AndAlso IsNumeric(widthParameter.Value) Then _ChartWidth = CType(widthParameter.Value, Integer)
        If heightParameter IsNot Nothing AndAlso IsNumeric(heightParameter.Value) Then _ChartHeight = CType(heightParameter.Value, Integer)
    End Sub

    ''' <summary>
    ''' Only styles the titles, chart areas and axes that already exist, so call it after they are
    ''' added.
    ''' </summary>
    Public Sub FormatChart(chart As Chart)
        ' Chart images are served through the chart HTTP handler.
        chart.ImageStorageMode = ImageStorageMode.UseHttpHandler

        ' The first title is treated as the main one and set to bold 10 pt. Every later title gets
        ' 8 pt, except one named "Disclaimer", which gets 7 pt.
        If chart.Titles.Count > 0 Then
            Dim title As Title = chart.Titles.First

            If title IsNot Nothing Then
                title.Font = New Font("Arial", 10, FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
            End If

            For Each t In chart.Titles.Skip(1)
                If t.Name = "Disclaimer" Then
                    t.Font = New Font("Arial", 7, FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                Else
                    t.Font = New Font("Arial", 8, FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                End If
            Next

        End If


        ' axes titles and labels
        For Each chartArea In chart.ChartAreas
            ' Axes holds all four axes of each area (X, Y, X2, Y2), so secondary axes get the same
            ' fonts.
            For Each axis In chartArea.Axes
                axis.TitleFont = New Font("Arial", 9, FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
                axis.LabelStyle.Font = New Font("Arial", 8, FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            Next
        Next

        ' chart border
        chart.BorderSkin.SkinStyle = BorderSkinStyle.Raised
        chart.BorderlineWidth = 1
        chart.BorderlineColor = System.Drawing.Color.Black
        chart.BorderlineDashStyle = ChartDashStyle.Solid

        ' Applies only the sizes parsed in the constructor; otherwise the control's width or
        ' height is left as it is.
        If _ChartWidth.HasValue Then chart.Width = Unit.Pixel(_ChartWidth.Value)
        If _ChartHeight.HasValue Then chart.Height = Unit.Pixel(_ChartHeight.Value)
    End Sub

    Private _Colors As List(Of System.Drawing.Color)
    Public ReadOnly Property Colors As List(Of System.Drawing.Color)
        Get
            Return _Colors
        End Get
    End Property

    Private _LightColors As List(Of System.Drawing.Color)
    Public ReadOnly Property LightColors As List(Of System.Drawing.Color)
        Get
            Return _LightColors
        End Get
    End Property

    ''' <summary>
    ''' Nothing unless the "Width" parameter held a numeric value.
    ''' </summary>
    Private _ChartWidth As Integer?
    Public ReadOnly Property ChartWidth As Integer?
        Get
            Return _ChartWidth
        End Get
    End Property

    Private _ChartHeight As Integer?
    Public ReadOnly Property ChartHeight As Integer?
        Get
            Return _ChartHeight
        End Get
    End Property

End Class
End Namespace
