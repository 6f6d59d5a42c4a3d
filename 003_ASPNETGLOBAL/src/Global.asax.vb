Imports System.Web
Imports System.Web.SessionState

Public Class [Global]
    Inherits System.Web.HttpApplication

    Public Sub Application_Start(ByVal Sender As Object, ByVal e As EventArgs)
        ' Créée quand la première application est créée
        ' Dans création de la première instance.
        Application("totalusercount") = 0
    End Sub

    Public Sub Session_Start(ByVal Sender As Object, ByVal e As EventArgs)
        ' Créée quand la première demande est créée par un utilisateur
        ' Augmente le compteur d'utilisateur actuel
        Dim total As Integer
        Application.Lock()
        total = Application("TotalUserCount")
        total += 1
        Application("TotalUserCount") = total
        Application.UnLock()
    End Sub

    Public Sub Application_BeginRequest(ByVal Sender As Object, ByVal e As EventArgs)
        ' Créée quand la première demande est demandée
        ' redigée sur homepage.aspx, permet à l'utilisateur d'accèder à homepage.aspx à partir de la ligne de la requête.
        Dim strFullPath As String
        Dim strPath As String
        Dim i As Integer

        strFullPath = Request.ServerVariables("URL")
        i = strFullPath.LastIndexOf("/")
        i += 1
        strPath = strFullPath.Substring(i)
        strPath = strPath.ToLower()

        Select Case strPath
            Case "homepage.aspx", "loginpage.aspx", "logout.aspx", "start.aspx", "throw_error.aspx", "customerror.aspx"

            Case Else
                Response.Redirect("homepage.aspx?PageRequested=" & strPath)
        End Select

    End Sub

    Public Sub Application_EndRequest(ByVal Sender As Object, ByVal e As EventArgs)
        ' Chaque fin de requête
        Response.Write("@Developer Days 2002")
    End Sub

    Public Sub Session_End(ByVal Sender As Object, ByVal e As EventArgs)
        ' Créée quand la session se termine
        ' Diminne le compteur d'utilisateur, sauvegarde le Session("UserID") et stocke dans le fichier log.
        Dim total As Integer
        Application.Lock()
        total = Application("TotalUserCount")
        total -= 1
        Application("TotalUserCount") = total
        Application.UnLock()

        Dim fs As New System.IO.FileStream("c:\ASP_NET_LOGFILE.txt", System.IO.FileMode.Append, System.IO.FileAccess.Write)
        Dim m_WriteFile As New System.IO.StreamWriter(fs)
        Dim str As String
        str = "UserID: " & CStr(Session("UserID"))
        str = str & " déconnecté le " & CType(DateTime.Now, String)
        m_WriteFile.WriteLine(str)
        m_WriteFile.WriteLine("")
        m_WriteFile.Close()
        fs.Close()

    End Sub

    Public Sub Application_End(ByVal Sender As Object, ByVal e As EventArgs)
        ' Créée quand la dernière session se termine.
    End Sub

    Public Sub Application_Error(ByVal Sender As Object, ByVal e As EventArgs)
        ' Créée quand une erreur survient.
        Dim objErr As Exception
        Dim strPath As String
        Dim strErrMsg As String
        Dim objLog As System.Diagnostics.EventLog

        strPath = Request.Path
        objErr = Server.GetLastError()
        strErrMsg = "Une erreur est survenue lors de l'accès à la page : " & strPath
        strErrMsg = strErrMsg & ". le code erreur est : " & If(objErr.InnerException, objErr).Message

        objLog = New System.Diagnostics.EventLog("ASP_NET_LOG")
        objLog.Log = "ASP_NET_LOG"
        objLog.Source = "ASP_NET"
        objLog.WriteEntry(strErrMsg, System.Diagnostics.EventLogEntryType.Error, 5000)

        Response.Redirect("~/CustomError.aspx")
    End Sub
End Class
