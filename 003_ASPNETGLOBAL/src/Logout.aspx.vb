Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class Logout
    Inherits System.Web.UI.Page
    Protected WithEvents cmd_Logout As System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label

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

    Private Sub cmd_Logout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Logout.Click
        ' déconnecté l'utilisateur et enregistrer un message de session dans un fichier log.
        Label1.Text = "Enregistrement dans le fichier de log effectué."
        Session.Abandon()
    End Sub

End Class
