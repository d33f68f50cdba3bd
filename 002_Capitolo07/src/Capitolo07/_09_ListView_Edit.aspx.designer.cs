namespace Capitolo07
{
    public partial class _09_ListView_Edit
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.ListView ListView;
    }
}
