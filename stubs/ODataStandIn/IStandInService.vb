' Part of the remote-services stand-in server (stubs/ODataStandIn): the contract of one hosted service.
Imports System.Net

''' <summary>
''' One remote service hosted by the stand-in server under its own path (for example "/oilsands").
''' </summary>
Public Interface IStandInService
    ''' <summary>The path the service answers under, starting with "/" and without a trailing "/".</summary>
    ReadOnly Property PathPrefix As String

    ''' <summary>Answers one request; relativePath is the part of the URL path after PathPrefix.</summary>
    Sub Handle(context As HttpListenerContext, relativePath As String)
End Interface
