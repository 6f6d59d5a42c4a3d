/*
 * A page that, on each load, shows the "DSN" application setting in a label between two trace
 * messages, and whose button throws an exception when clicked. The constructor hooks the Init and
 * Load handlers, and the control properties hold the controls that the page framework assigns. The
 * button's setter moves the Click handler with each assignment, so clicks reach
 * cmd_RaiseError_Click only through the current button.
 */
namespace Web_Config
{
    using System;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;

    public class DemoPage : System.Web.UI.Page
    {
        /// <summary>
        /// The setter detaches the Click handler from the previous button before storing the new
        /// one, then attaches it to the new one, skipping either side when it is null. Without the
        /// detach step, a replaced button would still raise the error.
        /// </summary>
        protected virtual System.Web.UI.WebControls.Button cmd_RaiseError { get => _cmd_RaiseError;[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set { if (_cmd_RaiseError != null) { _cmd_RaiseError.Click -= new EventHandler(cmd_RaiseError_Click); } _cmd_RaiseError = value; if (_cmd_RaiseError != null) { _cmd_RaiseError.Click += new EventHandler(cmd_RaiseError_Click); } } }

        [System.Runtime.CompilerServices.AccessedThroughProperty("cmd_RaiseError")]private System.Web.UI.WebControls.Button _cmd_RaiseError;


        protected virtual System.Web.UI.WebControls.Label lbl_ConnectionString { get => _lbl_ConnectionString;[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set { _lbl_ConnectionString = value; } }

        [System.Runtime.CompilerServices.AccessedThroughProperty("lbl_ConnectionString")]private System.Web.UI.WebControls.Label _lbl_ConnectionString;


        protected virtual System.Web.UI.WebControls.HyperLink hyp_404 { get => _hyp_404; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)] set { _hyp_404 = value; } }

        [System.Runtime.CompilerServices.AccessedThroughProperty("hyp_404")]private System.Web.UI.WebControls.HyperLink _hyp_404;



        public DemoPage()
        {
            // These handlers are registered in the constructor so they are in place before the
            // page lifecycle raises Init and Load.
            Init += new EventHandler(Page_Init);
            base.Load += new EventHandler(Page_Load);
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

        private void Page_Load(object sender, EventArgs e)
        {
            // <Snippet1>
            Trace.Write("Page_Load", "Entering");
            // If appSettings has no "DSN" key, the indexer returns null and the label shows no
            // text.
            lbl_ConnectionString.Text = System.Configuration.ConfigurationSettings.AppSettings["DSN"];
            Trace.Write("Page_Load", "Leaving");
            // </Snippet1>
        }

        /// <summary>
        /// The exception is not caught here, so it leaves the page and goes to ASP.NET's error
        /// handling.
        /// </summary>
        private void cmd_RaiseError_Click(object sender, EventArgs e)
        {
            // <Snippet5>
            throw new Exception("Really Bad");
            // </Snippet5>
        }
    }
}
