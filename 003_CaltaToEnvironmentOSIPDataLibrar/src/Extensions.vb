Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports CaltaTo.Environment.OSIP.DataLibrary.Data.WaterQualityService

Friend Module Extensions

    ''' <summary>
    ''' Gets string representing 'or' functionality for web api with given list of values e.g "something=1 or something=2"
    ''' </summary>
    ''' <param name="values"></param>
    ''' <param name="field"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function GetOrString(values As IEnumerable(Of Integer), field As String) As String

        Dim val As String = ""

        ' An empty list gives "1 = 1", a condition true for every row, so the filter stays valid
        ' and excludes nothing. A Nothing list throws on Count.
        If values.Count > 0 Then

            For Each value As Integer In values
                val &= field & "=" & value.ToString & " OR "
            Next

            ' Cutting three characters drops the last "OR " and Trim removes the space before it,
            ' e.g. {1, 2} with field "Id" gives "Id=1 OR Id=2".
            val = val.Substring(0, val.Length - 3).Trim
        Else
            val = "1 = 1"
        End If

        Return val


    End Function

    ''' <summary>
    ''' Gets string representing 'or' functionality for web api with given list of values e.g "something='value1' or something='value2'"
    ''' </summary>
    ''' <param name="values"></param>
    ''' <param name="field"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function GetOrString(values As IEnumerable(Of String), field As String) As String

        Dim val As String = ""

        If values.Count > 0 Then
            For Each value As String In values
                ' Each value is put between double quotes as it stands. A Nothing element throws
                ' on ToString.
                val &= field & "=""" & value.ToString & """ OR "
            Next

            ' Trimmed the same way as the Integer overload, e.g. {"a", "b"} with field "Name"
            ' gives Name="a" OR Name="b".
            val = val.Substring(0, val.Length - 3).Trim
        Else
            val = "1 = 1"
        End If

        Return val


    End Function


    ''' <summary>
    ''' Helper function to convert a list of strings to a string seperated by <param name="seperator"></param> e.g "value1,value2,value3"
    ''' </summary>
    ''' <param name="values"></param>
    ''' <param name="seperator"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ConcatValues(values As IEnumerable(Of String), seperator As String) As String

        Dim val As String = ""

        ' An empty list returns an empty string.
        If values.Count > 0 Then
            For Each value As String In values
                val &= value & seperator
            Next

            ' Removes the last separator by its length. Trim also strips whitespace at both outer
            ' ends, e.g. {"a", "b"} with "," gives "a,b". A Nothing separator throws here.
            val = val.Substring(0, val.Length - seperator.Length).Trim
        End If

        Return val

    End Function

    ''' <summary>
    ''' Helper function to convert a list of strings to a string seperated by <param name="seperator"></param> e.g "value1,value2,value3"
    ''' </summary>
    ''' <param name="values"></param>
    ''' <param name="seperator"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ConcatValues(values As IEnumerable(Of Integer), seperator As String) As String

        Dim val As String = ""

        If values.Count > 0 Then
            ' Each Integer converts to String as the loop variable is assigned, so value.ToString
            ' is already text, e.g. {1, 2} with ";" gives "1;2".
            For Each value As String In values
                val &= value.ToString & seperator
            Next

            val = val.Substring(0, val.Length - seperator.Length).Trim
        End If

        Return val

    End Function


    ''' <summary>
    ''' Uses reflection to get a property value (used for dynamic filtering and sorting)
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="obj"></param>
    ''' <param name="propertyName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function GetValue(Of T)(obj As RiverSample, propertyName As String) As T

        ' Looks up a public property on the runtime type by exact, case-sensitive name. An unknown
        ' name returns the default of T (Nothing, or zero for numbers) and does not throw. A
        ' Nothing obj throws.
        Dim prop As PropertyInfo = obj.[GetType]().GetProperty(propertyName)

        Dim val As T = Nothing

        If prop IsNot Nothing Then
            ' A property value that cannot convert to T throws here.
            Dim value As T = CType(prop.GetValue(obj, Nothing), T)
            If value IsNot Nothing Then
                val = value
            End If
        End If

        Return val
    End Function

    ''' <summary>
    ''' Uses reflection to get a property value (used for dynamic filtering and sorting)
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="obj"></param>
    ''' <param name="propertyName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function GetValue(Of T)(obj As LakeSample, propertyName As String) As T

        ' Same lookup and defaults as the RiverSample overload.
        Dim prop As PropertyInfo = obj.[GetType]().GetProperty(propertyName)

        Dim val As T = Nothing

        If prop IsNot Nothing Then
            Dim value As T = CType(prop.GetValue(obj, Nothing), T)
            If value IsNot Nothing Then
                val = value
            End If
        End If

        Return val
    End Function

End Module
