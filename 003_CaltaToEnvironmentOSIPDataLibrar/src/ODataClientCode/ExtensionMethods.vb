' Adds key lookups to OData client queries for seven entity sets, so a caller can narrow a
' collection query to one entity by its key. Each entity type gets two overloads: one takes a
' dictionary of key names to values, and the other takes a single integer that it places under the
' key name "Id". Both overloads follow the same path. The client Serializer turns the key
' dictionary into a key string for the query's context, GetKeyPath adds that key to the query's
' own path, and the result is wrapped in the matching Single type. The Single type is bound to the
' same context object the query came from.
Option Strict Off
Option Explicit On

Namespace ODataClientCode
Public Module ExtensionMethods
    
    ''' <summary>
    ''' Dictionary overload for Species, used for keys that are not a lone integer "Id". The
    ''' dictionary's names must match the entity's key properties, because GetKeyString formats each
    ''' entry as part of the key. The function only builds a path; any request happens later through
    ''' the returned SpeciesSingle.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of Species), ByVal keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As SpeciesSingle
        Return New SpeciesSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Integer shortcut for Species. The id is boxed into a one-entry dictionary under "Id". For
    ''' example, id 7 yields a key segment for Id 7 appended to the query's path. The result is the
    ''' same as calling the dictionary overload with {"Id": 7}.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of Species), ByVal id As Integer) As SpeciesSingle
        Dim keys As Global.System.Collections.Generic.Dictionary(Of String, Object) = New Global.System.Collections.Generic.Dictionary(Of String, Object)()
        keys.Add("Id", id)
        ' source.Context is passed both to GetKeyString and to the Single constructor. This lets
        ' key formatting and later execution use the same context settings.
        Return New SpeciesSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Dictionary overload for SpeciesEducationLink. It builds the key path the same way as the
    ''' Species version.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesEducationLink), ByVal keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As SpeciesEducationLinkSingle
        Return New SpeciesEducationLinkSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Integer shortcut for SpeciesEducationLink. It assumes the entity key is the single property
    ''' "Id".
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesEducationLink), ByVal id As Integer) As SpeciesEducationLinkSingle
        Dim keys As Global.System.Collections.Generic.Dictionary(Of String, Object) = New Global.System.Collections.Generic.Dictionary(Of String, Object)()
        keys.Add("Id", id)
        Return New SpeciesEducationLinkSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Dictionary overload for SpeciesHerd. It returns a SpeciesHerdSingle addressed by the given
    ''' key values.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerd), ByVal keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As SpeciesHerdSingle
        Return New SpeciesHerdSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Integer shortcut for SpeciesHerd. It wraps the id under "Id" before formatting it.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerd), ByVal id As Integer) As SpeciesHerdSingle
        Dim keys As Global.System.Collections.Generic.Dictionary(Of String, Object) = New Global.System.Collections.Generic.Dictionary(Of String, Object)()
        keys.Add("Id", id)
        Return New SpeciesHerdSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Dictionary overload for SpeciesHerdPopulation. It uses the same serializer-then-GetKeyPath
    ''' sequence as the other overloads.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerdPopulation), ByVal keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As SpeciesHerdPopulationSingle
        Return New SpeciesHerdPopulationSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Integer shortcut for SpeciesHerdPopulation. A fresh dictionary is made on each call, so Add
    ''' never meets an existing "Id" entry.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesHerdPopulation), ByVal id As Integer) As SpeciesHerdPopulationSingle
        Dim keys As Global.System.Collections.Generic.Dictionary(Of String, Object) = New Global.System.Collections.Generic.Dictionary(Of String, Object)()
        keys.Add("Id", id)
        Return New SpeciesHerdPopulationSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Dictionary overload for SpeciesIcon. It returns a SpeciesIconSingle rooted at the source
    ''' query's path plus the key.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesIcon), ByVal keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As SpeciesIconSingle
        Return New SpeciesIconSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Integer shortcut for SpeciesIcon, built the same way as the other integer overloads.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesIcon), ByVal id As Integer) As SpeciesIconSingle
        Dim keys As Global.System.Collections.Generic.Dictionary(Of String, Object) = New Global.System.Collections.Generic.Dictionary(Of String, Object)()
        keys.Add("Id", id)
        Return New SpeciesIconSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Dictionary overload for SpeciesPopulation. The key path extends whatever path the source
    ''' query already has.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesPopulation), ByVal keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As SpeciesPopulationSingle
        Return New SpeciesPopulationSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Integer shortcut for SpeciesPopulation. It places the id under "Id" and otherwise matches
    ''' its dictionary overload.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of SpeciesPopulation), ByVal id As Integer) As SpeciesPopulationSingle
        Dim keys As Global.System.Collections.Generic.Dictionary(Of String, Object) = New Global.System.Collections.Generic.Dictionary(Of String, Object)()
        keys.Add("Id", id)
        Return New SpeciesPopulationSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Dictionary overload for Status. Like the others, it does not check the keys itself and
    ''' leaves formatting to Serializer.GetKeyString.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of Status), ByVal keys As Global.System.Collections.Generic.Dictionary(Of String, Object)) As StatusSingle
        Return New StatusSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
    ''' <summary>
    ''' Integer shortcut for Status, the last pair. It produces a StatusSingle bound to the source
    ''' query's context.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>  _
    Public Function ByKey(ByVal source As Global.Microsoft.OData.Client.DataServiceQuery(Of Status), ByVal id As Integer) As StatusSingle
        Dim keys As Global.System.Collections.Generic.Dictionary(Of String, Object) = New Global.System.Collections.Generic.Dictionary(Of String, Object)()
        keys.Add("Id", id)
        Return New StatusSingle(source.Context, source.GetKeyPath(Global.Microsoft.OData.Client.Serializer.GetKeyString(source.Context, keys)))
    End Function
    
End Module
End Namespace
