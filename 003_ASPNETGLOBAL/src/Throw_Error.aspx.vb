Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class Throw_Error
    Inherits System.Web.UI.Page
    Protected WithEvents cmd_Raise_Error As System.Web.UI.WebControls.Button


#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected Sub Page_Init(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub cmd_Raise_Error_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Raise_Error.Click
        ' procédure pour créer une erreur et lancer la procédure Global.asax Application_Error
        Throw New Exception("Exécutez un diagnostic niveau 5.")
    End Sub
End Class
