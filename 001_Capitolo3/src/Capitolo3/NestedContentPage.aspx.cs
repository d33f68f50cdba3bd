/*
 * Code-behind for a Web Forms page whose load handler does nothing.
 */
using System;

namespace Capitolo3
{
    public partial class NestedContentPage : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
