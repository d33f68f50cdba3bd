namespace Capitolo07
{
    public partial class _06_ListView
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.ListView ListView;
    }
}
