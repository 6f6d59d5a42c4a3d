namespace Web_Config
{
    using System;
    using System.ComponentModel;
    using System.Web;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;

    /// <summary>
    /// Carries no logic of its own. It is a target for server errors, so anything added here must
    /// not throw, or the error handling itself fails.
    /// </summary>
    public class ErrorPage500 : System.Web.UI.Page
    {
        public ErrorPage500()
        {
            // Hooks Page_Init in the constructor so the designer's InitializeComponent runs before
            // the page loads.
            Init += new EventHandler(Page_Init);
        }

        #region Web Form Designer generated code

        //Required by the Web Form Designer
        private void InitializeComponent()
        {
        }

        protected void Page_Init(Object Sender, EventArgs e)
        {
            //
            // CODEGEN: This call is required by the ASP.NET Web Form Designer.
            //
            InitializeComponent();
        }
        #endregion
    }
}
