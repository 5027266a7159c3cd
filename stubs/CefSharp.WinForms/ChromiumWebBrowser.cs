// Stand-in for the embedded browser's Windows Forms control (CefSharp.WinForms.ChromiumWebBrowser), backed by
// System.Windows.Forms.WebBrowser. Addresses of a registered folder scheme open the files of that folder;
// navigation away from those files passes through the RequestHandler, keys through the KeyboardHandler, and the context menu is
// shown only while the MenuHandler leaves items in it. Scripts run in the page through the WebBrowser's
// document; where the platform's WebBrowser has no engine (Mono), no page loads and scripts answer nothing.
// Console messages and bound script objects are not carried: ConsoleMessage is not raised and
// JavascriptObjectRepository is Nothing.
using System;
using System.Collections.Generic;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace CefSharp.WinForms
{
    public class ChromiumWebBrowser : Control, IWebBrowser, IBrowser, IMenuModel, IRequest, IFrame
    {
        private readonly WebBrowser _web = new WebBrowser { Dock = DockStyle.Fill, ScriptErrorsSuppressed = true };
        private readonly List<string> _whenLoaded = new List<string>();
        private IContextMenuHandler _menuHandler;
        private string _navigating;
        private int _menuItems = 1;

        public ChromiumWebBrowser(string address)
        {
            Address = address;
            Controls.Add(_web);
            _web.Navigating += (s, e) =>
            {
                _navigating = e.Url.ToString();
                if (RequestHandler != null && !e.Url.IsFile && RequestHandler.OnBeforeBrowse(this, this, this, this, true, false)) e.Cancel = true;
            };
            _web.DocumentCompleted += (s, e) =>
            {
                var scripts = _whenLoaded.ToArray();
                _whenLoaded.Clear();
                foreach (var script in scripts) ExecuteScriptAsync(script);
            };
            _web.PreviewKeyDown += (s, e) =>
            {
                var mods = (e.Shift ? CefEventFlags.ShiftDown : 0) | (e.Control ? CefEventFlags.ControlDown : 0) | (e.Alt ? CefEventFlags.AltDown : 0);
                bool shortcut = false;
                if (KeyboardHandler != null && !KeyboardHandler.OnPreKeyEvent(this, this, KeyType.RawKeyDown, (int)e.KeyCode, 0, mods, e.Alt, ref shortcut))
                    KeyboardHandler.OnKeyEvent(this, this, KeyType.RawKeyDown, (int)e.KeyCode, 0, mods, e.Alt);
            };
            _web.Navigate(Cef.Resolve(address));
        }

        public string Address { get; }
        public IRequestHandler RequestHandler { get; set; }
        public IKeyboardHandler KeyboardHandler { get; set; }
        public IContextMenuHandler MenuHandler
        {
            get => _menuHandler;
            set
            {
                _menuHandler = value;
                _menuItems = 1;
                value?.OnBeforeContextMenu(this, this, this, null, this);
                _web.IsWebBrowserContextMenuEnabled = _menuItems > 0;
            }
        }
        public IJavascriptObjectRepository JavascriptObjectRepository => null;
        public event EventHandler<ConsoleMessageEventArgs> ConsoleMessage { add { } remove { } }

        public bool IsBrowserInitialized => _web.IsHandleCreated;
        public bool CanExecuteJavascriptInMainFrame => _web.Document != null && _web.ReadyState == WebBrowserReadyState.Complete;

        public void ExecuteScriptAsync(string script) => Run(script);

        public void ExecuteScriptAsyncWhenPageLoaded(string script)
        {
            if (CanExecuteJavascriptInMainFrame) Run(script); else _whenLoaded.Add(script);
        }

        public Task<JavascriptResponse> EvaluateScriptAsync(string script, TimeSpan? timeout = null)
        {
            try
            {
                if (_web.Document == null) return Task.FromResult(new JavascriptResponse { Success = false, Message = "No page is loaded." });
                var result = _web.Document.InvokeScript("eval", new object[] { script });
                return Task.FromResult(new JavascriptResponse { Success = true, Result = result });
            }
            catch (Exception ex) { return Task.FromResult(new JavascriptResponse { Success = false, Message = ex.Message }); }
        }

        private void Run(string script) => EvaluateScriptAsync(script);

        void IBrowser.ShowDevTools() { }
        int IMenuModel.Count => _menuItems;
        bool IMenuModel.Clear() { _menuItems = 0; return true; }
        string IRequest.Url => _navigating;
        string IFrame.Url => _web.Url?.ToString();

        protected override void Dispose(bool disposing)
        {
            if (disposing) _web.Dispose();
            base.Dispose(disposing);
        }
    }
}
