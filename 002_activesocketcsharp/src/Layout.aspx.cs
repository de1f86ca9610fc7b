/*
 * Master page whose content placeholder hosts each sample page; its load handler does nothing.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace activesocketcsharp
{
	public class Layout : System.Web.UI.MasterPage
	{
            protected System.Web.UI.WebControls.ContentPlaceHolder container;

		protected void Page_Load(object sender, System.EventArgs e)
		{
		}
	}
}
