using System;
using System.ComponentModel;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace Security {
	public class Registration : System.Web.UI.Page {    
		public Registration() {
			// Page refers to this instance, so this wires the same events as this.Init and
			// this.Load.
			Page.Init += new System.EventHandler(Page_Init);
			Page.Load += new System.EventHandler(Page_Load);
		}
		
		private void Page_Load(object sender, System.EventArgs e) {
		}
		
		#region Web Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
		}
		#endregion
		
		protected void Page_Init(object Sender, EventArgs e) {
			//
			// CODEGEN: This call is required by the ASP.NET Web Form Designer.
			//
			InitializeComponent();
		}
		
		protected System.Web.UI.WebControls.TextBox txtUserID;
		private System.Web.UI.WebControls.Button _cmdRegister;
		protected System.Web.UI.WebControls.TextBox txtPassword;
		protected System.Web.UI.WebControls.Label Label1;
		
		protected virtual System.Web.UI.WebControls.Button cmdRegister {
			get { return _cmdRegister; }
			set {
				// Unhook the old button first so replacing the control never leaves two Click
				// subscriptions or a handler on a stale button.
				if (_cmdRegister != null) _cmdRegister.Click -= new System.EventHandler(this.cmdRegister_Click);
				_cmdRegister = value;
				// A null value leaves no button subscribed.
				if (_cmdRegister != null) _cmdRegister.Click += new System.EventHandler(this.cmdRegister_Click);
			}
		}
		
		/// <summary>
		/// Empty: clicking Register posts back and changes nothing.
		/// </summary>
		private void cmdRegister_Click(object sender, System.EventArgs e) {
		}
	}
}
