/*
 * Serves customer rows and a country list to the page's model-bound controls, and filters the
 * customers by the country picked in the Countries drop-down. One context per page instance is
 * shared by both query methods and is disposed at unload.
 */
using System;
using System.Linq;
using System.Web.ModelBinding;
using Capitolo07.Model;

namespace Capitolo07
{
    public partial class _02_GridView : System.Web.UI.Page
    {
        private NorthwindEntities db = new NorthwindEntities();

        protected override void OnUnload(EventArgs e)
        {
            db.Dispose();
            base.OnUnload(e);
        }

        public IQueryable<Model.Customer> GetCustomers([Control("Countries")] string country)
        {
            IQueryable<Model.Customer> query = db.Customers.AsQueryable();

            // An empty or missing selection skips the filter, so all customers are returned.
            if (!string.IsNullOrEmpty(country))
            {
                query = query.Where(f => f.Country == country);
            }

            return query;
        }

        public IQueryable<Model.Country> GetCountries()
        {
            return from x in db.Customers.Select(c => c.Country).Distinct()
                   orderby x
                   select new Country { CountryName = x };
        }
    }
}
