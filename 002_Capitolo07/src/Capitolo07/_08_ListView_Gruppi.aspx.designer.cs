namespace Capitolo07
{
    public partial class _08_ListView_Gruppi
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.ListView ListView;
    }
}
