/*
 * A one-time setup page. It collects connection details for a main, a membership and a log SQL
 * Server database, checks that the log and main databases accept connections, and adjusts settings
 * on the main database. It then builds the live config file from a template by replacing marker
 * comments. Page_Load decides whether setup may run at all, from marker files under BASE_PATH. The
 * checkbox and radio handlers show or hide input panels and switch validators on postback.
 * cmdSave_Click builds connection strings with BuildConnectionString and then calls
 * UpdateWebConfig, which writes the UPGRADE file; the next Page_Load deletes that file and
 * redirects to HOME.
 */
using Microsoft.VisualBasic;
using System;
using System.Linq;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.SqlClient;
using System.Drawing;
using System.IO;
using AjaxControlToolkit;
using ASP;
using System.Runtime.CompilerServices;
using System.Security;

public partial class Install : System.Web.UI.Page
{

    /// <summary>
    /// Wires Page_Load in the constructor, so it runs on every request, postbacks included.
    /// </summary>
    public Install()
    {
        Load += new EventHandler(Page_Load);
    }

    protected override void OnInit(EventArgs e)
    {
        base.OnInit(e);
        // Handlers are attached after base.OnInit, once the declared controls exist, so each
        // postback raises them again.
        optType.SelectedIndexChanged += new EventHandler(optType_SelectedIndexChanged);
        chkUseLogonIdentity.CheckedChanged += new EventHandler(chkUseLogonIdentity_CheckedChanged);
        chkLogUseLogonIdentity.CheckedChanged += new EventHandler(chkLogUseLogonIdentity_CheckedChanged);
        chkTrustedASP.CheckedChanged += new EventHandler(chkTrustedASP_CheckedChanged);
        cmdSave.Click += new EventHandler(cmdSave_Click);
    }

    /// <summary>
    /// Order of checks: a pending UPGRADE file wins over everything else. A missing
    /// WebConfigTemplate means setup already finished or can't run, so both cases leave the page
    /// before any form handling.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        if (System.IO.File.Exists(Server.MapPath(BASE_PATH) + UPGRADE))
        {
            // Deleting the marker before redirecting means the file is consumed by exactly one
            // request, the first load after UpdateWebConfig succeeded.
            System.IO.File.Delete(Server.MapPath(BASE_PATH) + UPGRADE);
            Response.Redirect(HOME);
        }
        else if (!System.IO.File.Exists(Server.MapPath(BASE_PATH) + WebConfigTemplate))
        {
            Response.Redirect(HOME);
        }
        else
        {
            // Focus and header text are set only on the first GET; postbacks keep what view state
            // restored.
            if (!Page.IsPostBack)
            {
                litHeader.Text = "Setup ec4";
                litHeader2.Text = litHeader.Text;
                Page.SetFocus(txtDatabaseServer);
            }
            else
            {
                try
                {
                    // Copies each typed password into the rendered value attribute so the boxes
                    // are not blank after a postback, since ASP.NET does not re-render the text of
                    // password-mode boxes; any failure here is swallowed.
                    txtPassword.Attributes.Add("value", txtPassword.Text);
                    txtPasswordVerify.Attributes.Add("value", txtPasswordVerify.Text);
                    txtPasswordASP.Attributes.Add("value", txtPasswordASP.Text);
                    txtPasswordVerifyASP.Attributes.Add("value", txtPasswordVerifyASP.Text);
                }
                catch
                {
                }
            }
        }
    }

    /// <summary>
    /// When the logon identity is used, the SQL username and password panel is hidden and its four
    /// validators are disabled, so empty credential boxes no longer block the save postback.
    /// </summary>
    protected void chkUseLogonIdentity_CheckedChanged(object sender, EventArgs e)
    {
        // Continues to support windows authentication
        panelLogon.Visible = !chkUseLogonIdentity.Checked;
        valUsername.Enabled = !chkUseLogonIdentity.Checked;
        valPassword.Enabled = !chkUseLogonIdentity.Checked;
        valPasswordVerify.Enabled = !chkUseLogonIdentity.Checked;
        valCompare.Enabled = !chkUseLogonIdentity.Checked;
    }

    /// <summary>
    /// Runs the whole install. Nothing happens unless both the log server and the log database name
    /// are filled in: with either blank, the method just returns with no message.
    /// </summary>
    protected void cmdSave_Click(object sender, EventArgs e)
    {
        SqlCommand cmd;
        SqlCommand updateCmd;
        SqlConnection dbConn = null;
        SqlDataReader dr = null;

        cmd = new SqlCommand();
        updateCmd = new SqlCommand();

        // The close button is hidden at the start of every save attempt, whatever the outcome.
        cmdClose.Visible = false;

        try
        {
            string viewName;

            // Uses the non-short-circuit "&", so both text boxes are read, and both must be
            // non-empty.
            if (txLogDatabaseServer.Text != "" & txtLogDatabaseName.Text != "")
            {
                try
                {
                    if (chkLogUseLogonIdentity.Checked)
                    {
                        // The first connection only proves the log database is reachable. Open
                        // throws on bad server, name or credentials, which jumps to the inner
                        // catch before the main database is touched.
                        dbConn = new SqlConnection(BuildConnectionString(txLogDatabaseServer.Text, txtLogDatabaseName.Text, true, null, null, false));
                    }
                    else
                    {
                        dbConn = new SqlConnection(BuildConnectionString(txLogDatabaseServer.Text, txtLogDatabaseName.Text, false, txtLogUsername.Text, txtLogPassword.Text, false));
                    }
                    dbConn.Open();
                    // Assignment, not append, so this line resets any message text from an earlier
                    // attempt.
                    lblMessage2.Text = "Log database connection verified..." + "<br>";

                    // dbConn is reassigned to the main database, so from here the finally blocks
                    // close this connection.
                    if (chkUseLogonIdentity.Checked)
                    {
                        dbConn = new SqlConnection(BuildConnectionString(txtDatabaseServer.Text, txtDatabaseName.Text, true, null, null, false));
                    }
                    else
                    {
                        dbConn = new SqlConnection(BuildConnectionString(txtDatabaseServer.Text, txtDatabaseName.Text, false, txtUsername.Text, txtPassword.Text, false));
                    }
                    dbConn.Open();

                    // The loop runs a single pass; when the server reports master, or no row,
                    // nothing is altered.
                    while (true)
                    {
                        // DB_NAME() returns the database the connection's Initial Catalog resolved
                        // to, which is the one the ALTER statements then act on.
                        cmd = new SqlCommand("SELECT DB_NAME() AS databasename", dbConn);

                        dr = cmd.ExecuteReader();
                        while (dr.Read())
                        {
                            // A substring test, so any name containing "master", for example
                            // "webmaster_data", is skipped as well as master itself.
                            if (!(dr["databasename"] + "").ToString().Contains("master"))
                            {
                                viewName = (dr["databasename"] + "").ToString();
                                // The reader is closed before the next commands run, because a
                                // connection without MARS allows only one open reader at a time.
                                dr.Close();
                                // Doubling "]" keeps the name valid inside square brackets: a
                                // database named a]b becomes [a]]b].
                                string quotedName = viewName.Replace("]", "]]");
                                // Compatibility level 100 is set on the current database with
                                // ALTER DATABASE CURRENT, so the name is not needed for this
                                // statement.
                                updateCmd = new SqlCommand("ALTER DATABASE CURRENT SET COMPATIBILITY_LEVEL = 100", dbConn);
                                var exeCmd2 = updateCmd.ExecuteNonQuery();

                                // Switches to simple recovery on the named database. Both ALTER
                                // statements need ALTER rights on it, and a refusal throws into
                                // the inner catch.
                                updateCmd = new SqlCommand("USE [" + quotedName + "]; ALTER DATABASE [" + quotedName + "] SET RECOVERY SIMPLE", dbConn);
                                var exeCmd3 = updateCmd.ExecuteNonQuery();
                                // Leaves the row loop after the first non-master row; the outer
                                // break below then ends the single pass.
                                break;
                            }
                        }
                        break;
                    }

                    // Update web.config file and continue
                    if (UpdateWebConfig())
                    {
                        // Reached only when UpdateWebConfig returned true. On false, that method
                        // has already put the error in lblMessage, and the page keeps its input
                        // panels so the user can retry.
                        lblMessage2.Text += "Web.config updated..." + "<br><br>";

                        // For AD, no continue button is shown; the message tells the user to set
                        // up the SQL account manually instead.
                        if (optType.SelectedValue == "AD")
                        {
                            // Show message
                            lblMessage2.Text += "<strong>IMPORTANT -</strong><br><br>";

                            lblMessage2.Text += "Ensure you add an account to SQL Server to use for your Tracking Logon (set in the config).<br>";
                            lblMessage2.Text += "This account needs database data access rights and also rights to enable broker (full text indexing isn't needed).<br><br>";
                            lblMessage2.Text += "The account entered must be in valid Active Directory format and contain no spaces.  For example:<br>" + "<strong>DOMAIN\\\\USERNAME</strong>.";
                        }
                        else
                        {
                            // Every other choice gets a continue button to finish setup.
                            lblMessage2.Text += "Click below to complete setup.<br>";
                            cmdContinue.Visible = true;
                        }

                        lblMessage2.ForeColor = Color.Green;

                        // Hide buttons
                        cmdSave.Visible = false;

                        // Show finished panels
                        panelServer.Visible = false;
                        // All input panels are hidden and only the done panel shows, so the form
                        // can't be posted again from this view.
                        panelTracking.Visible = false;
                        panelASP.Visible = false;
                        panelLOG.Visible = false;
                        panelAuthentication.Visible = false;
                        panelAuthenticationConfig.Visible = false;
                        panelInstall.Visible = false;
                        panelDone.Visible = true;
                    }

                    // Returns whether or not the config write succeeded; the finally block below
                    // still closes the main connection.
                    return;
                }
                catch (Exception ex)
                {
                    // Connection or SQL errors are reported here without setting the red color
                    // used by the outer catch.
                    lblMessage.Text = "Error - " + ex.Message.Replace("\r\n", "<br>");
                    return;
                }
                finally
                {
                    // Runs before the outer finally, which closes the same dbConn again; closing
                    // and disposing an already closed SqlConnection does not throw.
                    if (dbConn != null)
                    {
                        dbConn.Close();
                        dbConn.Dispose();
                    }
                }
            }

            return;
        }
        catch (Exception ex)
        {
            // Catches anything thrown outside the inner try and shows it in red, turning CRLF into
            // HTML breaks.
            lblMessage.Text = ex.Message.Replace("\r\n", "<br>");
            lblMessage.ForeColor = Color.Red;
            return;
        }
        finally
        {
            // The reader may already be closed by the ALTER path; calling Close twice on a
            // SqlDataReader is harmless.
            if (dr != null)
            {
                dr.Close();
            }
            if (dbConn != null)
            {
                dbConn.Close();
                dbConn.Dispose();
            }
        }
    }

    /// <summary>
    /// Builds every connection string on this page. With integratedSecurity the user and password
    /// arguments are ignored and may be null. Otherwise both are set and Integrated Security is
    /// written out as False. The keys are escaped by SqlConnectionStringBuilder, so a password
    /// holding ";" stays one value.
    /// </summary>
    private static string BuildConnectionString(string server, string database, bool integratedSecurity, string userId, string password, bool persistSecurityInfo)
    {
        var builder = new SqlConnectionStringBuilder();
        builder.DataSource = server;
        // The strings built for connecting here pass false; the strings written to the config pass
        // true, which keeps the password readable from the connection's ConnectionString after it
        // opens.
        builder.PersistSecurityInfo = persistSecurityInfo;
        builder.InitialCatalog = database;
        if (integratedSecurity)
        {
            builder.IntegratedSecurity = true;
        }
        else
        {
            builder.UserID = userId;
            builder.Password = password;
            builder.IntegratedSecurity = false;
        }
        return builder.ConnectionString;
    }

    /// <summary>
    /// Writes the config file from the template and then swaps the setup marker files. It returns
    /// false on any exception after putting the message in lblMessage in red, so the caller only
    /// has to test the result.
    /// </summary>
    private Boolean UpdateWebConfig()
    {
        Boolean success;
        string Uuid = "";

        string dbConnStr = "";
        string mbDbConnStr = "";
        string logDbConnStr = "";
        string adDomain = "";

        // This value is written verbatim into the Uuid and UsernameKey settings below.
        Uuid = "UUID_PLACEHOLDER";

        try
        {
            // Connection strings
            if (chkUseLogonIdentity.Checked)
            {
                // The three strings follow their own checkboxes, so each database can use Windows
                // or SQL logon on its own. The membership database reuses the main server name.
                dbConnStr = BuildConnectionString(txtDatabaseServer.Text, txtDatabaseName.Text, true, null, null, true);
            }
            else
            {
                dbConnStr = BuildConnectionString(txtDatabaseServer.Text, txtDatabaseName.Text, false, txtUsername.Text, txtPassword.Text, true);
            }

            if (chkTrustedASP.Checked)
            {
                mbDbConnStr = BuildConnectionString(txtDatabaseServer.Text, txtMembershipDatabase.Text, true, null, null, true);
            }
            else
            {
                mbDbConnStr = BuildConnectionString(txtDatabaseServer.Text, txtMembershipDatabase.Text, false, txtUsernameASP.Text, txtPasswordASP.Text, true);
            }

            if (chkLogUseLogonIdentity.Checked)
            {
                logDbConnStr = BuildConnectionString(txLogDatabaseServer.Text, txtLogDatabaseName.Text, true, null, null, true);
            }
            else
            {
                logDbConnStr = BuildConnectionString(txLogDatabaseServer.Text, txtLogDatabaseName.Text, false, txtLogUsername.Text, txtLogPassword.Text, true);
            }

            // Auth domain
            if (optType.SelectedValue == "AD")
            {
                // SecurityElement.Escape turns XML-special characters into entities, so a domain
                // such as a&b is written as a&amp;b and the attribute stays well formed.
                adDomain = "<add key=\"AD-Domain\" value=\"" + SecurityElement.Escape(txtADdomain.Text) + "\" />";
            }

            // Update Web.config file
            using (var oFSReading = new StreamReader((Server.MapPath(BASE_PATH) + WebConfigTemplate).Replace("~", ""), System.Text.Encoding.Default))
            using (var oFSWriting = new StreamWriter((Server.MapPath(BASE_PATH) + WebConfig).Replace("~", ""), false, System.Text.Encoding.Default))
            {
                // Streams the template line by line. A line containing a known marker is replaced
                // by generated text, or dropped when the branch writes nothing, and every other
                // line is copied as is.
                string save;
                while (!oFSReading.EndOfStream)
                {
                    save = oFSReading.ReadLine();

                    // Connection string for Database
                    if (save.Contains("<!--##connection##-->"))
                    {
                        // The connection string is escaped too, since it can contain quotes or
                        // ampersands that would break the XML attribute.
                        oFSWriting.WriteLine("        <add name=\"ConnectionString\" connectionString=\"" + SecurityElement.Escape(dbConnStr) + "\" providerName=\"System.Data.SqlClient\" />");
                    }
                    // Connection string for Membership Database
                    else if (save.Contains("<!--##membership##-->"))
                    {
                        oFSWriting.WriteLine("        <add name=\"DB_Membership\" connectionString=\"" + SecurityElement.Escape(mbDbConnStr) + "\" providerName=\"System.Data.SqlClient\" />");
                    }
                    // Connection string for Tracking Database
                    else if (save.Contains("<!--##log##-->"))
                    {
                        oFSWriting.WriteLine("        <add name=\"ConnectionString_95\" connectionString=\"" + SecurityElement.Escape(logDbConnStr) + "\" providerName=\"System.Data.SqlClient\" />");
                    }
                    // AD Domain
                    else if (save.Contains("<!--##addomain##-->"))
                    {
                        // Checked for both auth types. When the type isn't AD, adDomain is empty
                        // and this writes a blank line.
                        oFSWriting.WriteLine("" + adDomain + "");
                    }
                    else if (optType.SelectedValue == "FORMS")
                    {
                        // Mixed Auth
                        if (save.Contains("<!--##type##-->"))
                        {
                            // FORMS branch: the mixed AuthType key is written commented out and
                            // the auth marker is dropped. The RemoveAllCtrl markers are not
                            // matched here, so they are copied unchanged.
                            oFSWriting.WriteLine("    <!--<add key=\"AuthType\" value=\"Mixed\" />-->");
                        }
                        // Logon AntiForgery
                        else if (save.Contains("<!--##antiforgery##-->"))
                        {
                            oFSWriting.WriteLine("                    <!--Username AntiForgery Code" + "					<add key=\"ClientIDKeyToken\" value=\"$clientUKey\" />" + "					<add key=\"UsernameKeyToken\" value=\"$Ukey\" />-->");
                        }
                        // Server Auth
                        else if (save.Contains("<!--##auth##-->"))
                        {
                        }
                        // Uuid
                        else if (save.Contains("<!--##key##-->"))
                        {
                            // The "\r\n" inside the string makes this one WriteLine emit two
                            // lines, a comment and the Uuid key.
                            oFSWriting.WriteLine("                    <!-- if using Persistent Machine Key and AntiForgeryToken -->" + "\r\n" + "                    <add key=\"Uuid\" value=\"" + Uuid + "\" />");
                        }
                        // Use PageSave
                        else if (save.Contains("<!--##usepagesave##-->"))
                        {
                            oFSWriting.WriteLine("                        <add key=\"UsePageSave\" value=\"true\" />");
                        }
                        else
                        {
                            // Any line without a FORMS marker is copied as is.
                            oFSWriting.WriteLine(save);
                        }
                    }
                    else
                    {
                        // Use Mixed
                        if (save.Contains("<!--##type##-->"))
                        {
                            // This branch handles every selected value other than FORMS, not only
                            // AD; it turns on the mixed AuthType key.
                            oFSWriting.WriteLine("    <add key=\"AuthType\" value=\"Mixed\" />");
                        }
                        // Remove All Ctrl On Event and on PageSave
                        else if (save.Contains("<!--##RemoveAllCtrlOnEvent##-->") | save.Contains("<!--##RemoveAllCtrlOnPageSave##-->"))
                        {
                        }
                        // Remove All Ctrl On Load
                        else if (save.Contains("<!--##RemoveAllCtrlOnLoad##-->"))
                        {
                            // Here the template's marker line becomes a code statement instead of
                            // a config entry.
                            oFSWriting.WriteLine("RemoveAllCtrl(ctrl);");
                        }
                        // Logon AntiForgery
                        else if (save.Contains("<!--##antiforgery##-->"))
                        {
                            oFSWriting.WriteLine("                    <!--Username AntiForgery Code" + "					<add key=\"ClientIDKeyToken\" value=\"$clientUKey\" />" + "					<add key=\"UsernameKeyToken\" value=\"$Ukey\" />-->");
                        }
                        // Mixed Auth
                        else if (save.Contains("<!--##mixed##-->"))
                        {
                        }
                        else if (save.Contains("<!--##key##-->"))
                        {
                        }
                        // Server Auth
                        else if (save.Contains("<!--##auth##-->"))
                        {
                            // The login type picks between a windowsAuthentication element and a
                            // forms element; any value other than "WA" gets forms.
                            if (optLoginType.SelectedValue == "WA")
                            {
                                oFSWriting.WriteLine("                    <add key=\"UsernameKey\" value=\"" + Uuid + "\" />" + "\r\n" + "       <windowsAuthentication defaultLevel=\"Identity\" enabled=\"true\" />");
                            }
                            else
                            {
                                oFSWriting.WriteLine("                    <add key=\"UsernameKey\" value=\"" + Uuid + "\" />" + "\r\n" + "<forms name=\"login_cookie\" loginUrl=\"Login\" defaultUrl=\"Login\" />");
                            }
                        }
                        // Use PageSave
                        else if (save.Contains("<!--##usepagesave##-->"))
                        {
                            oFSWriting.WriteLine("                        <add key=\"UsePageSave\" value=\"false\" />");
                        }
                        // AD Domain
                        else if (save.Contains("<!--##addomainkey##-->"))
                        {
                            oFSWriting.WriteLine("                    <add key=\"AD-Domain\" value=\"" + SecurityElement.Escape(txtADdomain.Text) + "\" />");
                        }
                        // Just write line
                        else
                        {
                            oFSWriting.WriteLine(save);
                        }
                    }
                }
            }

            // Add Valid
            System.IO.File.WriteAllText((Server.MapPath(BASE_PATH) + UPGRADE).Replace("~", ""), "ABEDCFED");

            // Stores the raw, unescaped domain text; for FORMS this is whatever the AD box holds,
            // possibly empty.
            System.IO.File.WriteAllText((Server.MapPath(BASE_PATH) + WEBREG).Replace("~", ""), txtADdomain.Text);

            // Remove surplus files
            System.IO.File.Delete((Server.MapPath(BASE_PATH) + WebConfigTemplate).Replace("~", ""));
            // Deleting WebConfigTemplate is what makes later loads of this page redirect to HOME.
            // File.Delete does not throw when a file is already gone.
            System.IO.File.Delete((Server.MapPath(BASE_PATH) + WebReqTemplate).Replace("~", ""));
            System.IO.File.Delete((Server.MapPath(BASE_PATH) + licTemplate).Replace("~", ""));
            System.IO.File.Delete((Server.MapPath(BASE_PATH) + WebReq).Replace("~", ""));

            // Only remove if AD
            if (optType.SelectedValue == "AD")
            {
                // The code-behind path is derived from the page path: a template named x.aspx also
                // removes x.aspx.cs.
                System.IO.File.Delete((Server.MapPath(BASE_PATH) + loginTemplate).Replace("~", ""));
                System.IO.File.Delete((Server.MapPath(BASE_PATH) + loginTemplate.Replace(".aspx", ".aspx.cs")).Replace("~", ""));
            }


            // Set only after every write and delete ran without throwing.
            success = true;

        }
        catch (Exception ex)
        {
            // Any IO or access error lands here, and the caller then skips the success message.
            lblMessage.Text = ex.Message.Replace("\r\n", "<br>");
            lblMessage.ForeColor = Color.Red;
            success = false;
        }

        return success;
    }


    /// <summary>
    /// Same pattern as chkUseLogonIdentity_CheckedChanged, for the membership database's credential
    /// panel and its four validators.
    /// </summary>
    protected void chkTrustedASP_CheckedChanged(object sender, EventArgs e)
    {
        // Continues to support windows authentication
        panelLogonASP.Visible = !chkTrustedASP.Checked;
        valUsernameASP.Enabled = !chkTrustedASP.Checked;
        valPasswordASP.Enabled = !chkTrustedASP.Checked;
        valPasswordVerifyASP.Enabled = !chkTrustedASP.Checked;
        valCompareASP.Enabled = !chkTrustedASP.Checked;
    }

    /// <summary>
    /// Only the log credential panel is toggled; no validators are switched for it.
    /// </summary>
    protected void chkLogUseLogonIdentity_CheckedChanged(object sender, EventArgs e)
    {
        // Continues to support windows authentication
        panelLogLogon.Visible = !chkLogUseLogonIdentity.Checked;
    }

    protected void optType_SelectedIndexChanged(object sender, EventArgs e)
    {
        // Only "FORMS" and "AD" change anything; any other value leaves the panel and validator as
        // they were.
        var selVal = optType.SelectedValue;

        switch (selVal)
        {
            // FORMS hides the AD domain input and disables its required validator, so an empty
            // domain doesn't block saving.
            case "FORMS":
                panelAuthenticationConfig.Visible = false;
                reqAD1.Enabled = false;
                break;
            case "AD":
                panelAuthenticationConfig.Visible = true;
                reqAD1.Enabled = true;
                break;
        }
    }
}
