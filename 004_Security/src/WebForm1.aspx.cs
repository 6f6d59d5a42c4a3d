using System;
using System.ComponentModel;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace Security {
	/// <summary>
	/// Summary description for WebForm1.
	/// </summary>
	public class WebForm1 : System.Web.UI.Page {
		/// <summary>
		/// Only Init is wired; this page has no Load handler, so nothing runs after
		/// InitializeComponent.
		/// </summary>
		public WebForm1() {
			this.Init += new System.EventHandler(this.Page_Init);
		}

		#region Web Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {    
		}
		#endregion
		
		/// <summary>
		/// Called from Init so that designer-set wiring is in place before Load and postback
		/// events.
		/// </summary>
		protected void Page_Init(object Sender, EventArgs e) {
			//
			// CODEGEN: This call is required by the ASP.NET Web Form Designer.
			//
			InitializeComponent();
		}
	}
}
