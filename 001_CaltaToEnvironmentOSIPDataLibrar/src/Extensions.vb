Imports System.Runtime.CompilerServices
Imports System.Reflection
Imports CaltaTo.Environment.OSIP.DataLibrary.Models.ProviderObjects
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.Objects
Imports System.Web.Mvc
Imports System.Web
Imports CaltaTo.Environment.OSIP.DataLibrary.Models
Imports System.Web.Script.Serialization

''' <summary>
''' Shared helpers for views, providers and JSON binding.
''' </summary>
Public Module Extensions
    ''' <summary>
    ''' Gets the Oil Sands Project and Phase names as specified in the system
    ''' </summary>
    ''' <param name="projects">The project instance.</param>
    ''' <returns></returns>
    <Extension()>
    Public Function GetSingleProjectName(ByVal projects As Data.OilSandsApi.Project) As String
        'Initialize name
        Dim projectName As String = ""

        'Check for an operator and attach it to the beginning of the project
        If projects.Operators.Count > 0 Then
            ' When several operators are listed, only the first one prefixes the project name.
            projectName = projects.Operators.First.Name + " " + projects.Name
        Else
            projectName = projects.Name
        End If

        Return projectName
    End Function

    ''' <summary>
    ''' Gets the Oil Sands Project Production Type as specified in the system
    ''' </summary>
    ''' <param name="projects">The project instance.</param>
    ''' <returns></returns>
    <Extension()>
    Public Function GetSingleProductionString(ByVal projects As Data.OilSandsApi.Project) As String
        'Check all phases to see if there is a production type, concatenate the Production Type into PhaseNames
        Dim PhaseNameStrings = From ph In projects.Phases Where Not ph.ProductionType = Nothing Select ph.ProductionType Distinct

        'Sets the text to be displayed in the results banner above the map
        Return Join(PhaseNameStrings.ToArray, " and/or ")
    End Function

    ''' <summary>
    ''' PDF and unknown codes keep the 14 pixel width. An unknown code renders an img with an empty
    ''' src.
    ''' </summary>
    <Extension()>
    Public Function FileTypeImage(ByVal helper As HtmlHelper, ByVal fileTypeCode As String, ByVal [alt] As String, ByVal iconsPath As String) As String
        Dim imgTag As New TagBuilder("img")
        imgTag.MergeAttribute("height", "14")
        imgTag.MergeAttribute("alt", [alt])
        Dim imageWidth As Integer = 14
        Dim imageSource As String = String.Empty
        Select Case fileTypeCode
            Case "PDF"
                imageSource = iconsPath + "pdf.jpg"
            Case "PDFS"
                imageSource = iconsPath + "pdfs.jpg"
                imageWidth = 17
            Case "WEBSITE"
                imageSource = iconsPath + "web.jpg"
                imageWidth = 17
            Case Else
        End Select
        imgTag.MergeAttribute("src", imageSource)
        imgTag.MergeAttribute("width", imageWidth.ToString())
        Return imgTag.ToString(TagRenderMode.SelfClosing)
    End Function

    <Extension()>
    Public Function FileTypeImageLink(ByVal helper As HtmlHelper, ByVal fileTypeCode As String, ByVal imageAlt As String, ByVal iconsPath As String, ByVal url As String, Optional ByVal linkName As String = "") As Object
        Dim imageHtml As String
        Dim strOutput = String.Empty
        Dim link As New TagBuilder("a")
        link.MergeAttribute("href", url)
        link.MergeAttribute("target", "_blank")
        Dim linkText As String = String.Empty
        ' A supplied linkName overrides the type-based text. An unknown code with no linkName
        ' gives an icon with no text.
        If [String].IsNullOrEmpty(linkName) Then

            Select Case fileTypeCode
                Case "PDF"
                    linkText = "View PDF"
                Case "PDFS"
                    linkText = "View PDFs"
                Case "WEBSITE"
                    linkText = "View Website"
                Case Else
            End Select
        Else
            linkText = linkName
        End If
        imageHtml = helper.FileTypeImage(fileTypeCode, imageAlt, iconsPath)
        ' InnerHtml takes markup as is, so linkText is not HTML-encoded here.
        link.InnerHtml = imageHtml + "&nbsp;" + linkText
        link.AddCssClass("LinkButton")
        strOutput = link.ToString(TagRenderMode.Normal)
        Return strOutput
    End Function

    ''' <summary>
    ''' Creates a comma-delmited (CSV) Sting from an IEnumerable List
    ''' </summary>
    ''' <param name="strings">IEnumerable list of Strings</param>
    ''' <returns></returns>
    <Extension()>
    Public Function ToCSVString(ByVal strings As IEnumerable(Of String)) As String

        ' Example: {"a", "b"} builds "a, b, ", Trim gives "a, b," and the last comma is removed to
        ' give "a, b". Empty input returns "".
        Dim csv As String = String.Empty
        For Each value As String In strings
            csv += value + ", "
        Next

        csv = csv.Trim()
        If csv.EndsWith(",") Then
            csv = csv.Substring(0, csv.Length - 1)
        End If

        Return csv

    End Function

    ''' <summary>
    ''' Creates a comma-separated (CSV) String from an IQueryable of Strings
    ''' </summary>
    ''' <param name="stringQuery">IQueryable of Strings</param>
    ''' <returns></returns>
    <Extension()>
    Public Function ToCSVString(ByVal stringQuery As IQueryable(Of String)) As String
        ' Runs the query once into a list before joining.
        Return ToCSVString(stringQuery.ToList)
    End Function

    ''' <summary>
    ''' Returns a Parameter from a list searching by name
    ''' </summary>
    ''' <param name="parameters">A List of Parameters to be searched</param>
    ''' <param name="name">The Name of the desired Parameter</param>
    ''' <returns>Parameter if found; otherwise, Nothing will be returned.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function GetParameter(ByVal parameters As List(Of Parameter), ByVal name As String) As Parameter
        ' When names repeat, the first match wins.
        Return parameters.FirstOrDefault(Function(p) p.Name = name)
    End Function

    ''' <summary>
    ''' Returns all Parameters from a list with the given name
    ''' </summary>
    ''' <param name="parameters">A List of Parameters to be searched</param>
    ''' <param name="name">The Name of the desired Parameters</param>
    ''' <returns>A List of the matching Parameters.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function GetParameters(ByVal parameters As List(Of Parameter), ByVal name As String) As List(Of Parameter)
        ' Use this for multi-valued parameters, where GetParameter would return only the first
        ' value.
        Return parameters.Where(Function(p) p.Name = name).ToList
    End Function


    ''' <summary>
    ''' Converts a list of Parameters to a query string.
    ''' </summary>
    ''' <param name="parameters">The List of parameters to convert to a query string.</param>
    ''' <returns>A query string in the form "{NAME}={Value}&" respectively delimited by an ampersand.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToQueryString(ByVal parameters As IEnumerable(Of Parameter)) As String
        Dim qs As String = String.Empty
        For Each p As Parameter In parameters
            ' Names and values are appended without URL encoding. Example: A=1 and B=2 give
            ' "A=1&B=2".
            qs += p.Name + "=" + p.Value + "&"
        Next

        qs = qs.Trim
        If qs.EndsWith("&") Then qs = qs.Substring(0, qs.Length - 1)
        Return qs
    End Function

    ''' <summary>
    ''' Concatenates Strings in the list and ensures that there is no trailing seperator. [NOTE: Use only with lists containing existing values.]
    ''' </summary>
    ''' <param name="values">The values that will be concatenated.</param>
    ''' <param name="seperator">The seperator to be inserted between values.</param>
    ''' <returns>The concatenated list of values with the seperator if found; otherwise, an empty string is returned.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ConcatValues(ByVal values As IEnumerable(Of String), ByVal seperator As String) As String
        Dim output = ""
        ' Empty input returns "". Count enumerates the sequence before the loop, so a lazy query
        ' is evaluated twice.
        If values.Count > 0 Then
            For Each value In values
                output += value + seperator
            Next
            ' Removes exactly one trailing separator. Example: ("a", "b") with ", " gives "a, b".
            output = output.Substring(0, output.Length - seperator.Length).Trim
        End If
        Return output
    End Function

    ''' <summary>
    ''' Concatenates integers in the list and ensures that there is no trailing seperator. [NOTE: Use only with lists containing existing values.]
    ''' </summary>
    ''' <param name="values">The values that will be concatenated.</param>
    ''' <param name="seperator">The seperator to be inserted between values.</param>
    ''' <returns>The concatenated list of values with the seperator if found; otherwise, an empty string is returned.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ConcatValues(ByVal values As IEnumerable(Of Integer), ByVal seperator As String) As String
        Dim output = ""
        If values.Count > 0 Then
            ' The loop variable is String, so each Integer is converted as it is read.
            For Each value As String In values
                output += value.ToString() + seperator
            Next
            output = output.Substring(0, output.Length - seperator.Length).Trim
        End If
        Return output
    End Function

    ''' <summary>
    ''' Setup the given str to proper case
    ''' </summary>
    ''' <param name="str">String that need to convert to proper case</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToProperCase(ByVal str As String) As String
        ' Only a space starts a new word. Example: "hELLO wORLD" gives "Hello World", while
        ' "o'neil-smith" gives "O'neil-smith".
        Dim ProperStr As String = String.Empty
        Dim isNextCaseUpper As Boolean = False
        For i As Integer = 0 To str.Length - 1
            Dim ch As Char = str(i)
            If isNextCaseUpper = True Then
                ProperStr += ch.ToString.ToLower
            Else
                ProperStr += ch.ToString.ToUpper
            End If
            If ch = " " Then
                isNextCaseUpper = False
            Else
                isNextCaseUpper = True
            End If
        Next
        Return ProperStr
    End Function

    ''' <summary>
    ''' Gets an upper limit for the given value, rounded up at its leading digit
    ''' </summary>
    ''' <param name="value">The value to get the upper limit for.</param>
    ''' <returns></returns>
    <Extension()>
    Public Function GetUpperLimit(ByVal value As Decimal?) As Double
        ' Nothing returns 0. Example: 347.2 rounds up to 348, the leading 3 becomes 4, and it is
        ' padded with two zeros to give 400. 950 gives "10" plus "00", which is 1000. The value
        ' must be non-negative so that the first character is a digit, and the result must fit in
        ' an Integer.
        Dim upperLimit As Integer = 0
        If value.HasValue Then
            Dim valueStr = Math.Ceiling(value.Value).ToString
            Dim firstValue = CInt(valueStr.First.ToString)
            Dim firstValueAdded = (firstValue + 1).ToString
            Dim valueCount = valueStr.Count - 1
            firstValueAdded = firstValueAdded.PadRight(valueCount + firstValueAdded.Length, "0"c)
            upperLimit = CInt(CDbl(firstValueAdded))
        End If
        Return upperLimit
    End Function

#Region "JSON Serialization Workaround"
    ''' <summary>
    ''' Workaround for JSON serialization with restricted DeserializationSetting unset.
    ''' </summary>
    ''' <param name="serializer">Serializer to perform the action on.</param>
    ''' <param name="input">Input string.</param>
    ''' <param name="objType">Type of resulting object.</param>
    ''' <returns></returns>
    ''' <remarks>This is a workaround method to allow the Complex Type DateTime
    '''          constructor to be used during Deserialization instead of the
    '''          Object constructor for DateTime.  This maintains the Kind
    '''          property of DateTime when deserializing.  This is unfortunately
    '''          a restriction placed on ComplexTypes in the Serializer.</remarks>
    <Extension()>
    Public Function Deserialize(ByVal serializer As JavaScriptSerializer, ByVal input As String, ByVal objType As Type) As Object
        ' Depends on a non-public static overload taking serializer, input, type and depth limit.
        ' If the framework lacks it, capture is Nothing and Invoke fails.
        Dim capture = serializer.GetType.GetMethod("Deserialize", BindingFlags.NonPublic Or BindingFlags.Static)
        Return capture.Invoke(serializer, {serializer, input, objType, serializer.RecursionLimit})
    End Function
#End Region
End Module
