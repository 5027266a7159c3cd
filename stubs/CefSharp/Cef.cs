// Stand-in for the embedded browser's core assembly (CefSharp): the browser, frame, request and menu
// interfaces that handlers receive, the handler base classes, the one-time settings with their custom
// schemes, and the folder scheme factory that maps scheme://domain/path onto files of a folder.
// There is no browser engine here: the Windows Forms control in CefSharp.WinForms shows pages in a WebBrowser.
using System;
using System.Collections.Generic;
using System.IO;

namespace CefSharp
{
    public enum LogSeverity { Default = 0, Disable = 99 }
    public enum KeyType { RawKeyDown = 0 }
    [Flags] public enum CefEventFlags { None = 0, ShiftDown = 2, ControlDown = 4, AltDown = 8 }
    public enum CefMenuCommand { NotFound = -1 }

    public interface IBrowser { void ShowDevTools(); }
    public interface IFrame { string Url { get; } }
    public interface IRequest { string Url { get; } }
    public interface IWebBrowser : IDisposable { string Address { get; } }
    public interface IContextMenuParams { }
    public interface IRunContextMenuCallback { void Cancel(); }
    public interface IMenuModel { int Count { get; } bool Clear(); }
    public interface IRequestHandler
    {
        bool OnBeforeBrowse(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IRequest request, bool userGesture, bool isRedirect);
    }
    public interface IKeyboardHandler
    {
        bool OnPreKeyEvent(IWebBrowser chromiumWebBrowser, IBrowser browser, KeyType type, int windowsKeyCode, int nativeKeyCode, CefEventFlags modifiers, bool isSystemKey, ref bool isKeyboardShortcut);
        bool OnKeyEvent(IWebBrowser chromiumWebBrowser, IBrowser browser, KeyType type, int windowsKeyCode, int nativeKeyCode, CefEventFlags modifiers, bool isSystemKey);
    }
    public interface IContextMenuHandler
    {
        void OnBeforeContextMenu(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IContextMenuParams parameters, IMenuModel model);
        bool OnContextMenuCommand(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IContextMenuParams parameters, CefMenuCommand commandId, CefEventFlags eventFlags);
        void OnContextMenuDismissed(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame);
        bool RunContextMenu(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IContextMenuParams parameters, IMenuModel model, IRunContextMenuCallback callback);
    }
    public interface ISchemeHandlerFactory { }

    public class ConsoleMessageEventArgs : EventArgs
    {
        public ConsoleMessageEventArgs(string message, string source, int line) { Message = message; Source = source; Line = line; }
        public string Message { get; }
        public string Source { get; }
        public int Line { get; }
    }

    public class JavascriptResponse
    {
        public bool Success { get; set; }
        public string Message { get; set; }
        public object Result { get; set; }
    }

    public class BindingOptions { public static BindingOptions DefaultBinder { get; } = new BindingOptions(); }

    public interface IJavascriptObjectRepository
    {
        event EventHandler<Event.JavascriptBindingEventArgs> ResolveObject;
        void Register(string name, object objectToBind, bool isAsync, BindingOptions options);
        void UnRegisterAll();
    }

    public class CefCustomScheme
    {
        public string SchemeName { get; set; }
        public string DomainName { get; set; }
        public ISchemeHandlerFactory SchemeHandlerFactory { get; set; }
    }

    public class CefSettings
    {
        public LogSeverity LogSeverity { get; set; }
        public string BrowserSubprocessPath { get; set; }
        public IDictionary<string, string> CefCommandLineArgs { get; } = new Dictionary<string, string>();
        internal readonly List<CefCustomScheme> Schemes = new List<CefCustomScheme>();
        public void RegisterScheme(CefCustomScheme scheme) => Schemes.Add(scheme);
    }

    public static class Cef
    {
        private static CefSettings _settings;
        public static bool IsInitialized => _settings != null;
        public static bool Initialize(CefSettings settings)
        {
            // A second call returns false here and keeps the first settings, where CefSharp allows
            // one initialization per process and throws on a second call.
            if (_settings != null) return false;
            _settings = settings;
            return true;
        }

        /// <summary>The file that a registered folder scheme serves for an address, or the address itself.</summary>
        public static string Resolve(string address)
        {
            foreach (var scheme in _settings?.Schemes ?? new List<CefCustomScheme>())
            {
                string prefix = scheme.SchemeName + "://" + scheme.DomainName;
                if (!(scheme.SchemeHandlerFactory is SchemeHandler.FolderSchemeHandlerFactory folder) || !address.StartsWith(prefix, StringComparison.OrdinalIgnoreCase)) continue;
                string path = address.Substring(prefix.Length).Split('?', '#')[0].Trim('/');
                return new Uri(Path.Combine(folder.RootFolder, path.Length == 0 ? folder.DefaultPage : Uri.UnescapeDataString(path))).AbsoluteUri;
            }
            return address;
        }
    }
}

namespace CefSharp.Event
{
    public class JavascriptBindingEventArgs : EventArgs
    {
        public JavascriptBindingEventArgs(IJavascriptObjectRepository repository, string name) { ObjectRepository = repository; ObjectName = name; }
        public IJavascriptObjectRepository ObjectRepository { get; }
        public string ObjectName { get; }
    }
}

namespace CefSharp.Handler
{
    public class RequestHandler : IRequestHandler
    {
        bool IRequestHandler.OnBeforeBrowse(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IRequest request, bool userGesture, bool isRedirect)
            => OnBeforeBrowse(chromiumWebBrowser, browser, frame, request, userGesture, isRedirect);
        /// <summary>True cancels the navigation.</summary>
        protected virtual bool OnBeforeBrowse(IWebBrowser chromiumWebBrowser, IBrowser browser, IFrame frame, IRequest request, bool userGesture, bool isRedirect) => false;
    }
}

namespace CefSharp.SchemeHandler
{
    public class FolderSchemeHandlerFactory : ISchemeHandlerFactory
    {
        /// <summary>
        /// schemeName, hostName and resourceFileShare are ignored here, where CefSharp's factory
        /// uses them to turn away requests for other schemes or hosts and to open the files.
        /// </summary>
        public FolderSchemeHandlerFactory(string rootFolder, string schemeName = null, string hostName = null, string defaultPage = "index.html", FileShare resourceFileShare = FileShare.Read)
        {
            RootFolder = Path.GetFullPath(rootFolder.Replace('\\', Path.DirectorySeparatorChar)); DefaultPage = defaultPage;
        }
        public string RootFolder { get; }
        public string DefaultPage { get; }
    }
}
