/*
 * Registers the application's routes in the shared ASP.NET route table once, when the application
 * starts.
 */
using System;
using System.Web.Routing;

namespace Capitolo3
{
    public class Global : System.Web.HttpApplication
    {

        protected void Application_Start(object sender, EventArgs e)
        {
            RouteConfig.RegisterRoutes(RouteTable.Routes);
        }
    }
}
