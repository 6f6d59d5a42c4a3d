' Writes one line to the response as each page event fires, showing their order: Init, Load,
' DataBinding, then PreRender.
Option Strict Off
Public Class events_I
    Inherits System.Web.UI.Page

    Private Sub InitializeComponent()

    End Sub

    ''' <summary>
    ''' Unload fires after the page has been rendered.
    ''' </summary>
    Private Sub events_I_Unload(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Unload
    End Sub

    Private Sub events_I_PreRender(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PreRender
        Response.Write("<BR>Page_PreRender a été appelé")
    End Sub

    Private Sub events_I_DataBinding(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataBinding
        Response.Write("<BR>Page_DataBinding a été exécuté")
    End Sub

    Private Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Response.Write("<BR>Page_Load a été appelé")
        ' DataBind raises the page's DataBinding event on the spot, so its message comes after the
        ' Load message and before PreRender's.
        Me.DataBind()
    End Sub

    Protected Sub Page_Init(ByVal Sender As Object, ByVal e As EventArgs) Handles MyBase.Init
        InitializeComponent()
        Response.Write("<BR>Page_Init a été appelé")
    End Sub

End Class
