' Stand-in for ELMAH, which is not served: only the members the sites call. Each error handed to
' it is written as an XML file under ~/App_Data/errors, unless the errorFilter section excludes
' its HTTP status code.
Imports System.Configuration
Imports System.IO
Imports System.Web

Namespace Global.Elmah

    Public Class [Error]
        Public Property Type As String
        Public Property Message As String
        Public Property Detail As String
        Public Property Url As String
        Public Property StatusCode As Integer
        Public Property Time As DateTime

        Public Sub New(e As Exception, context As HttpContext)
            Dim baseException = e.GetBaseException()
            Type = baseException.GetType().FullName
            Message = baseException.Message
            Detail = e.ToString()
            Time = DateTime.Now
            Dim httpException = TryCast(e, HttpException)
            ' A non-HTTP exception gets status 500 here, while ELMAH's Error leaves StatusCode at
            ' 0 in that case.
            StatusCode = If(httpException Is Nothing, 500, httpException.GetHttpCode())
            If context IsNot Nothing Then Url = context.Request.RawUrl
        End Sub
    End Class

    Public MustInherit Class ErrorLog
        Public MustOverride Function Log([error] As [Error]) As String

        ''' <summary>The log of the application: files under ~/App_Data/errors.</summary>
        Public Shared Function GetDefault(context As HttpContext) As ErrorLog
            ' Always gives a file log here, while ELMAH takes the log from the elmah/errorLog
            ' section and falls back to an in-memory log.
            Dim root = If(context Is Nothing, AppDomain.CurrentDomain.BaseDirectory, context.Server.MapPath("~/App_Data"))
            Return New XmlFileErrorLog(Path.Combine(root, "errors"))
        End Function
    End Class

    Public Class XmlFileErrorLog
        Inherits ErrorLog

        Public ReadOnly Property LogPath As String

        Public Sub New(logPath As String)
            Me.LogPath = logPath
        End Sub

        Public Overrides Function Log([error] As [Error]) As String
            Directory.CreateDirectory(LogPath)
            Dim id = Guid.NewGuid().ToString()
            Dim doc = New XElement("error",
                                   New XAttribute("type", [error].Type),
                                   New XAttribute("message", [error].Message),
                                   New XAttribute("statusCode", [error].StatusCode),
                                   New XAttribute("time", [error].Time.ToString("o")),
                                   New XAttribute("url", If([error].Url, "")),
                                   New XElement("detail", [error].Detail))
            doc.Save(Path.Combine(LogPath, "error-" & [error].Time.ToString("yyyyMMddHHmmssfff") & "-" & id & ".xml"))
            Return id
        End Function
    End Class

    Public Class ErrorSignal
        Public Shared Function FromContext(context As HttpContext) As ErrorSignal
            ' The context is ignored and each call returns a new signal, while ELMAH throws on a
            ' null context and returns the application's signal.
            Return New ErrorSignal()
        End Function

        ''' <summary>Logs the error to the default log unless the errorFilter section excludes it.</summary>
        Public Sub Raise(e As Exception, context As HttpContext)
            Dim config = TryCast(ConfigurationManager.GetSection("elmah/errorFilter"), ErrorFilterConfiguration)
            If config IsNot Nothing AndAlso config.Assertion.Test(New ErrorFilterModule.AssertionHelperContext(e, context)) Then Return
            ' Logs directly, while ELMAH's Raise only fires an event, so nothing is logged without
            ' its logging module.
            ErrorLog.GetDefault(context).Log(New [Error](e, context))
        End Sub
    End Class

    Public Class ErrorFilterModule
        Public Class AssertionHelperContext
            Public ReadOnly Property Exception As Exception

            Public Sub New(e As Exception, context As HttpContext)
                Exception = e
            End Sub

            Public ReadOnly Property HttpStatusCode As Integer
                Get
                    Dim httpException = TryCast(Exception, HttpException)
                    Return If(httpException Is Nothing, 500, httpException.GetHttpCode())
                End Get
            End Property
        End Class
    End Class

    ''' <summary>
    ''' A filter rule: &lt;test&gt; holding &lt;equal binding="HttpStatusCode" value="404"/&gt; elements;
    ''' any match filters the error out.
    ''' </summary>
    Public Class ErrorFilterAssertion
        Private ReadOnly _rules As List(Of XElement)

        Public Sub New(rules As IEnumerable(Of XElement))
            _rules = rules.ToList()
        End Sub

        Public Function Test(context As ErrorFilterModule.AssertionHelperContext) As Boolean
            For Each rule In _rules
                ' Only "equal" on HttpStatusCode can match here, while ELMAH also evaluates and,
                ' or, not, regex and other assertions.
                If rule.Name.LocalName = "equal" AndAlso CStr(rule.Attribute("binding")) = "HttpStatusCode" AndAlso CStr(rule.Attribute("value")) = context.HttpStatusCode.ToString() Then Return True
            Next
            Return False
        End Function
    End Class

    Public Class ErrorFilterConfiguration
        Public Property Assertion As ErrorFilterAssertion
    End Class

    ''' <summary>Reads the elmah/errorFilter configuration section.</summary>
    Public Class ErrorFilterSectionHandler
        Implements IConfigurationSectionHandler

        Public Function Create(parent As Object, configContext As Object, section As Xml.XmlNode) As Object Implements IConfigurationSectionHandler.Create
            Dim element = XElement.Parse(section.OuterXml)
            Return New ErrorFilterConfiguration With {.Assertion = New ErrorFilterAssertion(element.Element("test").Elements())}
        End Function
    End Class

End Namespace
