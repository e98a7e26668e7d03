' Represents one entity of the data service, keyed by Id, with an integer Days and two dates,
' MinDate and MaxDate, each a plain get and set over a private field. Nothing relates the dates to
' each other or to Days, so MinDate may be later than MaxDate.
Namespace AirQualityV2
''' <summary>
''' The key attribute names Id as the entity's identity for the data-service client, so renaming Id
''' means changing this string too.
''' </summary>
<Global.System.Data.Services.Common.DataServiceKeyAttribute("Id")>  _
Public Class HistoryDays
    
    #Region "Primitive Properties"
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Overloads Shared Function CreateHistoryDays(ByVal ID As Integer, ByVal days As Integer) As HistoryDays
        Dim historyDays As New HistoryDays()
        historyDays.Id = ID
        historyDays.Days = days
        Return historyDays
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set
            Me._Id = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Id As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property Days() As Integer
        Get
            Return Me._Days
        End Get
        Set
            Me._Days = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _Days As Integer
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property MaxDate() As [Date]
        Get
            Return Me._MaxDate
        End Get
        Set
            Me._MaxDate = value
        End Set
    End Property
    ''' <summary>
    ''' The bracketed Date is a value type, so an unset date is never Nothing but Date.MinValue.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _MaxDate As [Date]
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Public Property MinDate() As [Date]
        Get
            Return Me._MinDate
        End Get
        Set
            Me._MinDate = value
        End Set
    End Property
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>  _
    Private _MinDate As [Date]
    
    #End Region
End Class
End Namespace
