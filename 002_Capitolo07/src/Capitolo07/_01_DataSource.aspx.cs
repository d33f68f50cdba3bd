/*
 * Code-behind with no logic; the declared EntityDataSource feeds the customer grid.
 */
using System;

namespace Capitolo07
{
    public partial class _01_DataSource : System.Web.UI.Page
    {
        protected void Page_Load(object sender, EventArgs e)
        {

        }
    }
}
