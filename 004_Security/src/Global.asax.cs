/*
 * Global derives from HttpApplication and declares the lifecycle handlers ASP.NET binds by name,
 * all with empty bodies, so no extra work happens.
 */
using System;
using System.Web;
using System.Web.SessionState;

namespace Security {
	/// <summary>
	/// Summary description for Global.
	/// </summary>
	public class Global : System.Web.HttpApplication
	{
		public Global()
		{
		}

		public void Application_Start(Object Sender, EventArgs e) {
		}
		
		public void Session_Start(Object Sender, EventArgs e) {
		}
		
		
		/// <summary>
		/// Runs before each request, currently doing nothing.
		/// </summary>
		public void Application_BeginRequest(Object Sender, EventArgs e) {
		}
		
		public void Application_EndRequest(Object Sender, EventArgs e) {
		}
		
		public void Session_End(Object Sender, EventArgs e) {
		}
		
		public void Application_End(Object Sender, EventArgs e) {
		}
	}
}
