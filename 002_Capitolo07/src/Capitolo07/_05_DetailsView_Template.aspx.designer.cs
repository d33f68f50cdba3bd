namespace Capitolo07
{
    public partial class _05_DetailsView_Template
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.DetailsView DetailsView1;
    }
}
