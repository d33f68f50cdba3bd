namespace Capitolo07
{
    public partial class _12_GridView_Edit
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.DropDownList Countries;

        protected global::System.Web.UI.WebControls.GridView Customers;
    }
}
