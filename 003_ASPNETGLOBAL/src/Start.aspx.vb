Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Public Class Start
    Inherits System.Web.UI.Page
    Protected WithEvents cmd_Abandon As System.Web.UI.WebControls.Button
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

    Private Sub cmd_Abandon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Abandon.Click
        Session.Abandon()
    End Sub

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not (IsPostBack) Then
            GetUserCount()
        End If
    End Sub
    Protected Sub GetUserCount()
        ' procédure pour afficher le compteur de l'utilisateur.
        Label1.Text = Application("TotalUserCount").ToString
    End Sub
End Class
