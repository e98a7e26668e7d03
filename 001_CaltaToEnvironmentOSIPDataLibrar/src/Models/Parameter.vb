Namespace Models
<Serializable()> _
Public Class Parameter
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Stores the arguments as given, so Nothing replaces the empty-string defaults.
    ''' </summary>
    Public Sub New(name As String, value As String)
        _Name = name
        _Value = value
    End Sub

    Public Property Name As String = String.Empty
    Public Property Value As String = String.Empty

    ''' <summary>
    ''' The browser's search code reads a parameter's name as its key.
    ''' </summary>
    Public ReadOnly Property Key As String
        Get
            Return Name
        End Get
    End Property

    ' The filter names the browser page posts (BrowserController's filter names).
    Public Const KEY_DATASET_CATEGORY_CODE As String = "Category"
    Public Const KEY_FILE_TYPE_CODE As String = "DataSourceType"
    Public Const KEY_REGION_CODE As String = "Location"
    Public Const KEY_AGENCY_OWNER As String = "ReportingSource"
    Public Const KEY_PERIOD_START As String = "StartDate"
    Public Const KEY_PERIOD_END As String = "EndDate"
    Public Const KEY_TITLE As String = "SearchByTitle"
    Public Const KEY_QUERY As String = "SearchByKeyword"
    Public Const KEY_TOPIC As String = "SearchByTitleORKeyword"

End Class
End Namespace
