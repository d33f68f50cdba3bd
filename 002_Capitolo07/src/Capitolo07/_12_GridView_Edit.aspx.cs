/*
 * Backs an editable customer grid. It reads customers filtered by the Countries drop-down, builds
 * a distinct country list, and applies updates, inserts and deletes. Each write builds a Customer
 * from the posted values and sets its state in the context that all methods share, which is
 * disposed at page unload.
 */
using System;
using System.Data;
using System.Linq;
using System.Web.ModelBinding;
using Capitolo07.Model;

namespace Capitolo07
{
    public partial class _12_GridView_Edit : System.Web.UI.Page
    {
        private NorthwindEntities db = new NorthwindEntities();

        protected override void OnUnload(System.EventArgs e)
        {
            db.Dispose();
            base.OnUnload(e);
        }

        public IQueryable<Model.Customer> GetCustomers([Control("Countries")] string country)
        {
            var query = db.Customers.AsQueryable();

            // An empty selection leaves the query unfiltered.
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

        public void UpdateCustomer()
        {
            // TryUpdateModel fills a fresh entity from the bound values. Marking it Modified makes
            // SaveChanges write it as an update by key, with no prior read. Invalid input saves
            // nothing and leaves errors in ModelState.
            Model.Customer customer = new Model.Customer();
            TryUpdateModel(customer);

            if (ModelState.IsValid)
            {
                db.Entry(customer).State = System.Data.EntityState.Modified;
                db.SaveChanges();
            }
        }

        public void InsertCustomer()
        {
            Model.Customer customer = new Model.Customer();
            TryUpdateModel(customer);

            if (ModelState.IsValid)
            {
                db.Entry(customer).State = System.Data.EntityState.Added;
                db.SaveChanges();
            }
        }

        public void DeleteCustomer()
        {
            // Marking the bound entity Deleted removes the row that matches its key on
            // SaveChanges. If validation fails, the row stays.
            Model.Customer customer = new Model.Customer();
            TryUpdateModel(customer);

            if (ModelState.IsValid)
            {
                db.Entry(customer).State = System.Data.EntityState.Deleted;
                db.SaveChanges();
            }
        }
    }
}
