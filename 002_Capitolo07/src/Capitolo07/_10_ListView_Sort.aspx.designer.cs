namespace Capitolo07
{
    public partial class _10_ListView_Sort
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.ListView ListView;
    }
}
