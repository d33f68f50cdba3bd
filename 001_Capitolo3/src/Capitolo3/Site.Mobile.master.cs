/*
 * Code-behind for a master page built on SiteMasterPage. It exposes header and body placeholders
 * and a server form to the page, and its load handler does nothing.
 */
using System;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Capitolo3
{
    public partial class Site_Mobile : SiteMasterPage
    {
        protected ContentPlaceHolder Header;
        protected System.Web.UI.HtmlControls.HtmlForm form1;
        protected ContentPlaceHolder Body;

        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
