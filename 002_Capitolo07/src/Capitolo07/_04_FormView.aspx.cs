/*
 * Hands every customer to the FormView as a queryable, read through one context that is disposed
 * at page unload.
 */
using System.Linq;
using Capitolo07.Model;

namespace Capitolo07
{
    public partial class _04_FormView : System.Web.UI.Page
    {
        private NorthwindEntities db = new NorthwindEntities();

        protected override void OnUnload(System.EventArgs e)
        {
            db.Dispose();
            base.OnUnload(e);
        }

        public IQueryable<Model.Customer> GetCustomers()
        {
            return db.Customers;
        }
    }
}
