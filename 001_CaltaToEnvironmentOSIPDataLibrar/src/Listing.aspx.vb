''' <summary>
''' Code-behind for a view page typed to the dataset listing model.
''' </summary>
Public Class _Listing
    Inherits System.Web.Mvc.ViewPage(Of Models.DatasetListingModel)

End Class
