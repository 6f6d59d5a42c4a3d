using System;
using System.ComponentModel;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace Security
{
	/// <summary>
	/// Summary description for WindowsAuth.
	/// </summary>
	public class WindowsAuth : System.Web.UI.Page
	{
		/// <summary>
		/// Handlers are wired here rather than through AutoEventWireup, so each page event reaches
		/// its handler once, and only if this constructor runs.
		/// </summary>
		public WindowsAuth()
		{
			this.Init += new System.EventHandler(this.Page_Init);
			this.Load += new System.EventHandler(this.Page_Load);
		}

		private void Page_Load(object sender, System.EventArgs e)
		{
			if (!IsPostBack)
			{
				// Runs only on first request; on postback the text comes back from view state.
				// User.IsInRole checks the Windows group by its "BUILTIN\\Administrators" name,
				// and Identity.Name may be empty when the request is anonymous.
				Label1.Text = "User Name : " + User.Identity.Name 
					+ "<BR>Is an Administrator : " 
					+ User.IsInRole("BUILTIN\\Administrators").ToString();
			}
		}

		#region Web Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{    
		}
		#endregion
		
		protected void Page_Init(object Sender, EventArgs e) {
			//
			// CODEGEN: This call is required by the ASP.NET Web Form Designer.
			//
			InitializeComponent();
		}
		
		protected System.Web.UI.WebControls.Label Label1;
		
	}
}
