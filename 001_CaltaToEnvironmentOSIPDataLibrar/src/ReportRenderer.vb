' Renders a local report definition file to bytes in a requested format, with one data object
' bound as its only data source. The constructor resolves and checks the file path. RenderReport
' uses the ReportInfo settings to build a LocalReport, choose the data source name and value, and
' fill report parameters from the data object by reflection. GetDeviceInfo supplies page size and
' margins for PDF and an empty string for every other format.
Imports Microsoft.Reporting.WebForms
Imports System.Net.Mime.MediaTypeNames
Imports System.IO
Imports System.Web
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports System.Reflection

Public Class ReportRenderer
	Private _ReportPath As String
    Private _Format As String
    Private _ReportSettings As ReportInfo
	Private _Data As Object

	''' <summary>
	''' Paths starting with ~ are app-relative and are mapped through the current HTTP context, so
	''' that form needs a live request. A missing file throws here, not at render time.
	''' </summary>
	Public Sub New(ByVal reportPath As String, ByVal format As String, ByVal reportData As Object, ByVal reportSettings As ReportInfo)
		If reportPath.StartsWith("~") Then
			reportPath = HttpContext.Current.Server.MapPath(reportPath)
		End If

		If Not File.Exists(reportPath) Then
			Throw New FileNotFoundException(String.Format("Report file '{0}' not found.", reportPath))
		End If

		_ReportPath = reportPath
		_Format = format
		_ReportSettings = reportSettings
		_Data = reportData
	End Sub

	Public Function RenderReport() As RenderedReport
		Dim report = New LocalReport() With {.ReportPath = _ReportPath}

		report.DataSources.Clear()

		report.EnableHyperlinks = True

		'get data source name 
		Dim dataSourceName As String = String.Empty
		' Without a DataSourceName setting, the last five characters are cut from the file name.
		' For example, C:\reports\Sales.rdlc is split on either slash into Sales.rdlc, which
		' leaves Sales.
		If Not _ReportSettings.Properties.TryGetValue("DataSourceName", dataSourceName) Then
			'get datasource name from the file name, this is a lazy fail back solution, because it assume the fine name always make sense, may break 
			Dim pieces As String() = _ReportPath.Split(New Char() {"/"c, "\"c})
			Dim name As String = pieces.Last()	'get the file name only
			dataSourceName = name.Substring(0, name.Length - 5)	'remove extension
		End If

		'get data source object
		Dim dataSourceObject As String = String.Empty
		Dim dataSource As Object
		' A Property setting names a property of the data object whose value becomes the data
		' source. If the setting is absent, or no matching public property exists, the whole data
		' object is used.
		Dim hasProperty As Boolean = _ReportSettings.Properties.TryGetValue("Property", dataSourceObject)
		If hasProperty Then
			Dim _dataProperty As PropertyInfo = _Data.GetType().GetProperty(dataSourceObject)

			If _dataProperty IsNot Nothing Then
				dataSource = _dataProperty.GetValue(_Data, Nothing)
			Else
				dataSource = _Data
			End If
		Else
			'pass the data as data source
			dataSource = _Data
		End If

		'get report parameters
		If _ReportSettings.ParameterPropertyMappings.Count > 0 Then

            Dim reportParameters As New List(Of ReportParameter)

            ' Each key is a report parameter name and each value is a data object property name.
            ' Missing properties and Nothing values are skipped without error, and the rest are
            ' passed as ToString text.
            For Each parameterMapping As KeyValuePair(Of String, String) In _ReportSettings.ParameterPropertyMappings

                Dim _dataProperty As PropertyInfo = _Data.GetType().GetProperty(parameterMapping.Value)

                If _dataProperty IsNot Nothing Then
                    Dim propValue As Object = _dataProperty.GetValue(_Data, Nothing)
                    If propValue IsNot Nothing Then
                        reportParameters.Add(New ReportParameter(parameterMapping.Key, propValue.ToString()))
                    End If
                End If
            Next

            ' SetParameters is called only when at least one value was found.
            If reportParameters.Count > 0 Then
                report.SetParameters(reportParameters)
            End If
        End If

        Dim reportDataSource As New ReportDataSource(dataSourceName)
		reportDataSource.Value = dataSource
        report.DataSources.Add(reportDataSource)

        Dim encoding As String
        Dim mimeType As String
        Dim extension As String
        Dim deviceInfo As String
        Dim streamids As String()
        Dim warnings As Warning()

        encoding = Nothing
        mimeType = Nothing
        extension = Nothing
        streamids = Nothing
        warnings = Nothing


        deviceInfo = GetDeviceInfo()

        ' Render fills mimeType and extension, which are returned with the bytes. Encoding, stream
        ' ids and warnings are discarded.
        Dim bytes = report.Render(_Format, deviceInfo, mimeType, encoding, extension, streamids, warnings)

        Return New RenderedReport(bytes, mimeType, extension)
    End Function


    ''' <summary>
    ''' Only the exact string PDF gets device info, so lowercase pdf does not. The defaults are
    ''' letter landscape, 11 by 8.5 inches, with half-inch margins.
    ''' </summary>
    Private Function GetDeviceInfo() As String
        Select Case _Format
            Case "PDF"

                Dim deviceInfoTemplate As String = "<DeviceInfo>" +
                                                "  <PageWidth>{0}in</PageWidth>" +
                                                "  <PageHeight>{1}in</PageHeight>" +
                                                "  <MarginTop>{2}in</MarginTop>" +
                                                "  <MarginLeft>{2}in</MarginLeft>" +
                                                "  <MarginRight>{2}in</MarginRight>" +
                                                "  <MarginBottom>{2}in</MarginBottom>" +
                                                "</DeviceInfo>"

                'set default values
                Dim pageWidth As String = "11"
                Dim pageHeight As String = "8.5"
                Dim pageMargin As String = "0.5"

                'check and get the configured setting
                Dim pageSizeReadable As String = String.Empty
                ' Unrecognised values keep the default size. For example, LegalPortrait gives
                ' PageWidth 8.5in and PageHeight 14in.
                If _ReportSettings.Properties.TryGetValue("PageSizeAndOrientation", pageSizeReadable) Then
                    Select Case pageSizeReadable
                        Case "LetterLandscape"
                            pageWidth = "11"
                            pageHeight = "8.5"
                        Case "LetterPortrait"
                            pageWidth = "8.5"
                            pageHeight = "11"
                        Case "LegalLandscape"
                            pageWidth = "14"
                            pageHeight = "8.5"
                        Case "LegalPortrait"
                            pageWidth = "8.5"
                            pageHeight = "14"
                    End Select
                End If

                ' Placeholder {2} fills all four margins, so they are always equal.
                Return String.Format(deviceInfoTemplate, pageWidth, pageHeight, pageMargin)
            Case Else
                Return String.Empty
        End Select
    End Function



End Class
