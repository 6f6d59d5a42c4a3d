/*
 * Application class for the site, whose start, end, session and per-request handlers all have
 * empty bodies, so they add no behaviour to request processing. ASP.NET binds these methods by
 * their names.
 */
namespace Web_Config
{
    using System;
    using System.Web;
    using System.Web.SessionState;


    public class Global : System.Web.HttpApplication
    {
        public Global()
        {
        }

        public void Application_Start(Object Sender, EventArgs e)
        {
        }

        public void Session_Start(Object Sender, EventArgs e)
        {
        }

        public void Application_BeginRequest(Object Sender, EventArgs e)
        {
        }

        public void Application_EndRequest(Object Sender, EventArgs e)
        {
        }

        public void Session_End(Object Sender, EventArgs e)
        {
        }

        public void Application_End(Object Sender, EventArgs e)
        {
        }
    }
}
