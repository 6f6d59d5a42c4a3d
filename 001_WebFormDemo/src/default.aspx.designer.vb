Option Strict On
Option Explicit On

Partial Public Class Cdefault

    '''<summary>
    '''firstname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents firstname As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''lastname control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lastname As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''female control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents female As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''Construction control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Construction As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''male control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents male As Global.System.Web.UI.HtmlControls.HtmlInputRadioButton

    '''<summary>
    '''Quilting control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Quilting As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''Reading control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Reading As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''Bowling control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Bowling As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
End Class
