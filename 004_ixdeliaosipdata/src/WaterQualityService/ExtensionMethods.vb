' Adds key lookups to the water-quality OData client. For each entity query type, ByKey turns key
' values into a key segment on that query's path and wraps it, with the query's own context, in
' the matching Single type. Every entity has two overloads: one takes a dictionary of key names to
' values, and one takes typed key parameters, fills such a dictionary and makes the same call.
' LakeSample, RiverSample and SampleInventory have two-part keys; Station, StationType,
' WaterQualityRating and WaterQualityRecord have one.
Namespace WaterQualityService
    Public Module ExtensionMethods
        ''' <summary>
        ''' The dictionary's keys must be the entity's key property names, here StationNo and
        ''' SampleDate. Serializer.GetKeyString formats the values using source.Context, and
        ''' GetKeyPath appends that key text to the query's path.
        ''' </summary>
        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of LakeSample), keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As LakeSampleSingle
            ' Passing source.Context ties the returned LakeSampleSingle to the same context as the
            ' query it was built from.
            Return New LakeSampleSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of LakeSample), stationNo As String, sampleDate As System.DateTimeOffset) As LakeSampleSingle
            ' A new dictionary is made per call. The key names added below are fixed strings, so a
            ' key renamed on the service has to be renamed here too.
            Dim keys As New Global.System.Collections.Generic.Dictionary(Of String, Object)()
            ' The station number and the sample date together form the composite key, and both
            ' must be present for the key text to name one sample.
            keys.Add("StationNo", stationNo)
            keys.Add("SampleDate", sampleDate)
            Return New LakeSampleSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        ''' <summary>
        ''' Same pattern as the LakeSample pair, with the same StationNo and SampleDate key,
        ''' producing a RiverSampleSingle.
        ''' </summary>
        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of RiverSample), keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As RiverSampleSingle
            Return New RiverSampleSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of RiverSample), stationNo As String, sampleDate As System.DateTimeOffset) As RiverSampleSingle
            Dim keys As New Global.System.Collections.Generic.Dictionary(Of String, Object)()
            keys.Add("StationNo", stationNo)
            keys.Add("SampleDate", sampleDate)
            Return New RiverSampleSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of SampleInventory), keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As SampleInventorySingle
            Return New SampleInventorySingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        ''' <summary>
        ''' SampleInventory's second key part is a matrix code string rather than a date, so both
        ''' values here are strings.
        ''' </summary>
        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of SampleInventory), stationNo As String, sampleMatrixCode As String) As SampleInventorySingle
            Dim keys As New Global.System.Collections.Generic.Dictionary(Of String, Object)()
            keys.Add("StationNo", stationNo)
            keys.Add("SampleMatrixCode", sampleMatrixCode)
            Return New SampleInventorySingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of Station), keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As StationSingle
            Return New StationSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        ''' <summary>
        ''' Station has a one-part key, so only StationNo goes into the dictionary.
        ''' </summary>
        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of Station), stationNo As String) As StationSingle
            Dim keys As New Global.System.Collections.Generic.Dictionary(Of String, Object)()
            keys.Add("StationNo", stationNo)
            Return New StationSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of StationType), keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As StationTypeSingle
            Return New StationTypeSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        ''' <summary>
        ''' TypeCode is added as an Integer, so GetKeyString formats it as a number rather than as a
        ''' quoted string.
        ''' </summary>
        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of StationType), typeCode As Integer) As StationTypeSingle
            Dim keys As New Global.System.Collections.Generic.Dictionary(Of String, Object)()
            keys.Add("TypeCode", typeCode)
            Return New StationTypeSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRating), keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As WaterQualityRatingSingle
            Return New WaterQualityRatingSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        ''' <summary>
        ''' WaterQualityRating is keyed by its Code string alone.
        ''' </summary>
        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRating), code As String) As WaterQualityRatingSingle
            Dim keys As New Global.System.Collections.Generic.Dictionary(Of String, Object)()
            keys.Add("Code", code)
            Return New WaterQualityRatingSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord), keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As WaterQualityRecordSingle
            Return New WaterQualityRecordSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

        ''' <summary>
        ''' Id matches the KeyAttribute declared on WaterQualityRecord, so the two must change
        ''' together.
        ''' </summary>
        Public Function ByKey(source As Global.Microsoft.OData.Client.DataServiceQuery(Of WaterQualityRecord), id As Integer) As WaterQualityRecordSingle
            Dim keys As New Global.System.Collections.Generic.Dictionary(Of String, Object)()
            keys.Add("Id", id)
            Return New WaterQualityRecordSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
        End Function

    End Module
End Namespace
