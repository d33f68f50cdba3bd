/*
 * Code-behind for a Web Forms page holding a ViewSwitcher control, with an empty load handler.
 */
using System;

namespace Capitolo3
{

    public partial class prodotto : System.Web.UI.Page
    {
        protected ViewSwitcher ViewSwitcher;

        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
