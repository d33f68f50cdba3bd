namespace Capitolo07
{
    public partial class _03_DetailsView
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.DetailsView DetailsView1;
    }
}
