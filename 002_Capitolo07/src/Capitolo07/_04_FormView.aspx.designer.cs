namespace Capitolo07
{
    public partial class _04_FormView
    {
        protected global::System.Web.UI.HtmlControls.HtmlForm form1;

        protected global::System.Web.UI.WebControls.FormView DetailsView1;
    }
}
