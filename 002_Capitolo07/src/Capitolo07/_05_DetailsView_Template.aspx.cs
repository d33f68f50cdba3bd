/*
 * Feeds customers to a templated DetailsView and feeds it a sorted list of distinct country names,
 * both read through one context disposed at page unload.
 */
using System.Collections.Generic;
using System.Linq;
using Capitolo07.Model;

namespace Capitolo07
{
    public partial class _05_DetailsView_Template : System.Web.UI.Page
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

        public List<string> GetCountries()
        {
            // ToList runs the query at once, so the list does not depend on the context later.
            return db.Customers.Select(x => x.Country).Distinct()
                .OrderBy(x => x).ToList();
        }
    }
}
