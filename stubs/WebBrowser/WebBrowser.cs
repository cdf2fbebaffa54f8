// Stand-in for System.Windows.Forms.WebBrowser in the gallery player (FPEP), whose only use is
// opening an address in a new window: compiled into FPEP under the same full name, so the given
// lines resolve to it unchanged. Document.Window.OpenNew hands the address to the system's browser.
namespace System.Windows.Forms
{
    public class WebBrowser : System.ComponentModel.Component
    {
        public string DocumentText { get; set; } = "";
        public HtmlDocument Document { get; } = new HtmlDocument();

        public class HtmlDocument
        {
            public HtmlWindow Window { get; } = new HtmlWindow();
        }

        public class HtmlWindow
        {
            public void OpenNew(string urlString, string windowOptions)
            {
                System.Diagnostics.Process.Start(urlString);
            }
        }
    }
}
