// The setup page's files and pages, named as the page uses them: everything lies in the site's own folder.
public partial class Install
{
    /// <summary>The site folder, where setup reads, writes and deletes its files.</summary>
    private const string BASE_PATH = "~/";
    /// <summary>Marker written when setup has saved; the next visit deletes it and leaves for HOME.</summary>
    private const string UPGRADE = "upgrade.info";
    /// <summary>The page to return to: the site's login (the forms loginUrl of web.config).</summary>
    private const string HOME = "~/Login.aspx";
    /// <summary>web.config with &lt;!--##...##--&gt; markers; without it setup has already run.</summary>
    private const string WebConfigTemplate = "web.template.config";
    private const string WebConfig = "web.config";
    /// <summary>The directory domain for the first start: Application_Start (Global.asax) reads and deletes it.</summary>
    private const string WEBREG = "domain.info";
    /// <summary>Setup files removed once setup has saved.</summary>
    private const string WebReqTemplate = "webreq.template.config";
    private const string licTemplate = "license.template";
    private const string WebReq = "webreq.config";
    /// <summary>The forms login page (with its code file), removed when the site signs in through the directory.</summary>
    private const string loginTemplate = "Login.aspx";
}
