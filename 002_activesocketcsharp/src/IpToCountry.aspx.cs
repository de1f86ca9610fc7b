/*
 * Looks up the country of a host entered on the page and shows its code, extended code and name.
 * The click handler empties the three output boxes, sets Host and runs Query. It fills the boxes
 * only when LastError is zero, and shows the code and its description in every case.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using ASOCKETLib;

namespace activesocketcsharp
{
	public class iptocountry : System.Web.UI.Page
	{
        protected System.Web.UI.HtmlControls.HtmlForm Form1;
		protected System.Web.UI.WebControls.Label ctlInfo;
		protected System.Web.UI.WebControls.Label Host;
		protected System.Web.UI.WebControls.TextBox ctlHost;
		protected System.Web.UI.WebControls.Button ctlQuery;
		protected System.Web.UI.WebControls.Label Result;
		protected System.Web.UI.WebControls.TextBox ctlResult;
		protected System.Web.UI.WebControls.Label CountryCode;
		protected System.Web.UI.WebControls.TextBox ctlCountryCode;
		protected System.Web.UI.WebControls.Label CountryCodeEx;
		protected System.Web.UI.WebControls.TextBox ctlCountryCodeEx;
		protected System.Web.UI.WebControls.Label CountryName;
		protected System.Web.UI.WebControls.TextBox ctlCountryName;
	
		public IPtoCountry objIPtoCountry = new IPtoCountryClass();

		protected void Page_Load(object sender, System.EventArgs e)
		{
			// Defaults are set on the first request only; later postbacks keep what the user
			// typed.
			if (!IsPostBack)
			{
				ctlInfo.Text = "Build: " + objIPtoCountry.Build + "; Module: " + objIPtoCountry.Module;
				ctlHost.Text = "forum.sample-vendor.example";
				ctlResult.Text = "";
				ctlCountryCode.Text = "";
				ctlCountryCodeEx.Text = "";
				ctlCountryName.Text = "";
			}
		}

            protected void ctlQuery_Click(object sender, System.EventArgs e)
		{
			// These boxes are emptied before the query so that a failed lookup does not leave the
			// previous host's country on screen.
			ctlCountryCode.Text = "";
			ctlCountryCodeEx.Text = "";
			ctlCountryName.Text = "";
			objIPtoCountry.Clear();
			objIPtoCountry.Host = ctlHost.Text;
			objIPtoCountry.Query();
			if (objIPtoCountry.LastError == 0) 
			{
				ctlCountryCode.Text = objIPtoCountry.CountryCode;
				ctlCountryCodeEx.Text = objIPtoCountry.CountryCodeEx;
				ctlCountryName.Text = objIPtoCountry.CountryName;
			}
			ctlResult.Text = objIPtoCountry.LastError + ": " + objIPtoCountry.GetErrorDescription(objIPtoCountry.LastError);
		}
	}
}
