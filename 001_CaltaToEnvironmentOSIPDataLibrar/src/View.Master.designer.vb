Option Strict On
Option Explicit On

Partial Public Class AEMERIS
    
    '''<summary>
    '''conHead control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents conHead As Global.System.Web.UI.WebControls.ContentPlaceHolder
    
    '''<summary>
    '''conLeft control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents conLeft As Global.System.Web.UI.WebControls.ContentPlaceHolder
    
    '''<summary>
    '''conRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents conRight As Global.System.Web.UI.WebControls.ContentPlaceHolder
    
    '''<summary>
    '''conLeftFooter control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents conLeftFooter As Global.System.Web.UI.WebControls.ContentPlaceHolder
End Class
