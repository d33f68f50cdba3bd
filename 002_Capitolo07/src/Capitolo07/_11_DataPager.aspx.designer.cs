namespace Capitolo07
{
    public partial class _11_DataPager
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.ListView Customers;

        protected global::System.Web.UI.WebControls.DataPager Pager;
    }
}
