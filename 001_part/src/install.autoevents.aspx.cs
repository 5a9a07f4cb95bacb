/*
 * Turns off ASP.NET's automatic binding of Page_Load-style methods as event handlers for the
 * partial Install page.
 */
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Data.SqlClient;
using System.Security.Principal;
using System.Security.Cryptography;
using System.Resources;


public partial class Install : Page
{
    protected override bool SupportAutoEvents
    {
        get
        {
            // Returning false means page event handlers must be attached explicitly in code.
            return false;
        }
    }
}
