Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Drawing.Color

''' <summary>
''' Web form that fills one of three panels according to the PageRequested query-string value, or
''' reports an unknown user.
''' </summary>
Public Class HomePage
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Panel1 with Label1 serves both the JeanDupont case and the unknown-user fallback, while
    ''' Panel2 with Label2 and Panel3 with Label3 each serve one name.
    ''' </summary>
    Protected WithEvents Panel1 As System.Web.UI.WebControls.Panel
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents Label2 As System.Web.UI.WebControls.Label
    Protected WithEvents Label3 As System.Web.UI.WebControls.Label
    Protected WithEvents Panel3 As System.Web.UI.WebControls.Panel
    Protected WithEvents Panel2 As System.Web.UI.WebControls.Panel

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    ''' <summary>
    ''' Init runs before Load, so designer setup is done before LoadContent touches the controls.
    ''' </summary>
    Protected Sub Page_Init(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Every request, postback or not, rebuilds the content from the query string.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadContent()

    End Sub

    Protected Sub LoadContent()
        ' procédure pour afficher la page demandée dans la requête de ligne.
        Dim strPageRequested As String

        ' Upper-casing makes the match case-insensitive, so "jeandupont.aspx" becomes
        ' "JEANDUPONT.ASPX" and a missing parameter matches no case below.
        strPageRequested = UCase(Request.QueryString("PageRequested"))

        Select Case strPageRequested
            Case "JEANDUPONT.ASPX"
                JeanDupont()
            Case "PAULMARTIN.ASPX"
                PaulMartin()
            Case "LUCBERNARD.ASPX"
                LucBernard()
            ' Any other value, including an empty one, reuses Panel1 for the message.
            Case Else
                Panel1.Visible = True
                Label1.Text = "Utilisateur inconnu."
        End Select

    End Sub

    ''' <summary>
    ''' Each of these three routines shows its own panel and writes a fixed bold, coloured message,
    ''' and none of them hides the other panels.
    ''' </summary>
    Protected Sub JeanDupont()
        Panel1.Visible = True
        Label1.Text = "Le temps à Toulouse est au verglas avec une température de 0 degrés."
        Label1.BackColor = Aquamarine
        Label1.Font.Bold = True
    End Sub
    Protected Sub PaulMartin()
        Panel2.Visible = True
        Label2.Text = "Le temps à Marseille est variable avec une température de  9 degrés."
        Label2.BackColor = Yellow
        Label2.Font.Bold = True
    End Sub
    Protected Sub LucBernard()
        Panel3.Visible = True
        Label3.Text = "Le temps à Paris est assez nuageux avec une température de 6 degrés."
        Label3.BackColor = PapayaWhip
        Label3.Font.Bold = True
    End Sub
End Class
