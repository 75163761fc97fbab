Option Strict On
Option Explicit On


Partial Public Class ContactUs

    '''<summary>
    '''tb_Email control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_Email As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_Subject control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_Subject As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''tb_Message control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents tb_Message As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''btn_Send control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btn_Send As Global.System.Web.UI.WebControls.Button
End Class
