/*
 * Starts a site's server process and waits until its port accepts connections; Open then downloads
 * a page and wraps it in a WebForm. WebForm collects the page's inputs, text areas and selects
 * into the name-to-value map a browser would submit. Click copies that map, applies the caller's
 * values, adds the clicked button and posts it to the same URL, which yields the next WebForm.
 * Disposing the Site stops the server process.
 */
using System;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;

/// <summary>A site folder served by the web server stand-in (its bin/WebServer.exe) on a port of 127.0.0.1.</summary>
public class Site : IDisposable
{
    readonly Process server;
    public readonly string Root, Address;

    public Site(string folder, int port)
    {
        var dir = AppDomain.CurrentDomain.BaseDirectory;
        while (!File.Exists(Path.Combine(dir, "Directory.Build.props"))) dir = Path.GetDirectoryName(dir.TrimEnd('/'));
        Root = dir;
        Address = "http://127.0.0.1:" + port + "/";
        var site = Path.Combine(Root, folder);
        server = Process.Start(new ProcessStartInfo("mono", "\"" + Path.Combine(site, "bin", "WebServer.exe") + "\" \"" + site + "\" " + port)
            { UseShellExecute = false, RedirectStandardOutput = true, RedirectStandardError = true });
        // Polls up to 100 times, 200 ms apart (about 20 seconds), and returns at the first
        // successful connection.
        for (int i = 0; i < 100; i++)
        {
            try { using (new TcpClient("127.0.0.1", port)) return; }
            catch (SocketException) { Thread.Sleep(200); }
        }
        throw new Exception("the web server did not start");
    }

    public WebForm Open(string page) => new WebForm(Address + page, Download(Address + page, null));

    internal static string Download(string url, NameValueCollection form)
    {
        using (var client = new WebClient { Encoding = Encoding.UTF8 })
            return form == null ? client.DownloadString(url) : Encoding.UTF8.GetString(client.UploadValues(url, form));
    }

    public void Dispose()
    {
        // Kill throws on a process that has already exited, so it is checked first.
        if (!server.HasExited) server.Kill();
        server.Dispose();
    }
}

/// <summary>A page's form as a browser holds it: fill in fields, click a button, read the fields of the answer.</summary>
public class WebForm
{
    readonly string url;
    readonly Dictionary<string, string> fields = new Dictionary<string, string>();
    public readonly string Html;

    public WebForm(string url, string html)
    {
        this.url = url;
        Html = html;
        foreach (Match input in Regex.Matches(html, @"<input\b[^>]*>"))
        {
            // An absent attribute yields an empty string, because the failed match's group value
            // is empty.
            string Attribute(string name) => WebUtility.HtmlDecode(Regex.Match(input.Value, "\\b" + name + "=\"([^\"]*)\"").Groups[1].Value);
            var type = Attribute("type");
            // Submit buttons are sent only by Click. Unticked check boxes send nothing, and a
            // ticked one always sends "on" whatever its value attribute; && binds tighter than ||.
            if (type == "submit" || type == "checkbox" && !input.Value.Contains("checked=")) continue;
            fields[Attribute("name")] = type == "checkbox" ? "on" : Attribute("value");
        }
        // The line break just after the opening tag is dropped, as a browser does.
        foreach (Match area in Regex.Matches(html, "<textarea\\b[^>]*name=\"([^\"]*)\"[^>]*>\\r?\\n?(.*?)</textarea>", RegexOptions.Singleline))
            fields[area.Groups[1].Value] = WebUtility.HtmlDecode(area.Groups[2].Value);
        foreach (Match select in Regex.Matches(html, "<select\\b[^>]*name=\"([^\"]*)\"[^>]*>(.*?)</select>", RegexOptions.Singleline))
        {
            // as a browser: the selected option, else a drop-down list's first; a list box with none selected sends nothing
            var chosen = Regex.Match(select.Groups[2].Value, "<option selected=\"selected\" value=\"([^\"]*)\"");
            // A select whose tag begins with its name followed by size= is taken as a list box.
            if (!chosen.Success && !select.Value.StartsWith("<select name=\"" + select.Groups[1].Value + "\" size="))
                chosen = Regex.Match(select.Groups[2].Value, "<option[^>]*value=\"([^\"]*)\"");
            if (chosen.Success) fields[select.Groups[1].Value] = WebUtility.HtmlDecode(chosen.Groups[1].Value);
        }
    }

    public string this[string name] => fields.TryGetValue(name, out var value) ? value : null;

    /// <summary>Sets the fields (a null value unticks a check box), clicks the button and returns the page that answers.</summary>
    public WebForm Click(string button, params (string Name, string Value)[] values)
    {
        var form = new NameValueCollection();
        // The fields are copied, so this page's own map stays unchanged.
        foreach (var field in fields) form[field.Key] = field.Value;
        foreach (var (name, value) in values)
            if (value == null) form.Remove(name); else form[name] = value;
        // The button's decoded caption is posted under its name, which tells the server which
        // button was clicked.
        form[button] = WebUtility.HtmlDecode(Regex.Match(Html, "<input type=\"submit\" name=\"" + button + "\" value=\"([^\"]*)\"").Groups[1].Value);
        return new WebForm(url, Site.Download(url, form));
    }
}
