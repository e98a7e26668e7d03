''' <summary>
''' Code-behind for a view page typed to the dataset details model.
''' </summary>
Public Class _Details
    Inherits System.Web.Mvc.ViewPage(Of Models.DatasetDetailsModel)

End Class
