namespace Capitolo07
{
    public partial class _01_DataSource
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.EntityDataSource NorthwindSource;

        protected global::System.Web.UI.WebControls.GridView Customers;
    }
}
