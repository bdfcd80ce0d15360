/*
 * Sets up the MVC application at start. Areas are registered first, then a global error-handling
 * filter, then the routes, whose defaults send a bare URL to Account/LogOn.
 */
using System.Web;
using System.Web.Mvc;
using System.Web.Routing;

namespace Browser_home
{
    public class MvcApplication : System.Web.HttpApplication
    {
        public static void RegisterGlobalFilters(GlobalFilterCollection filters)
        {
            filters.Add(new HandleErrorAttribute());
        }

        public static void RegisterRoutes(RouteCollection routes)
        {
            // Keeps .axd handler requests, with any trailing path, out of MVC routing.
            routes.IgnoreRoute("{resource}.axd/{*pathInfo}");

            // For example, "/" maps to Account/LogOn with no id, and "/Account/LogOn/5" sets id to
            // 5.
            routes.MapRoute(
                "Default", // Route name
                "{controller}/{action}/{id}", // URL with parameters
                new { controller = "Account", action = "LogOn", id = UrlParameter.Optional } // Parameter defaults
            );

        }

        protected void Application_Start()
        {
            AreaRegistration.RegisterAllAreas();

            RegisterGlobalFilters(GlobalFilters.Filters);
            RegisterRoutes(RouteTable.Routes);
        }
    }
}
