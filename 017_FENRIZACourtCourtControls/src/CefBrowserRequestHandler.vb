' Keeps the embedded browser on its local viewer pages and developer tools, cancelling every other
' navigation. http, https and mailto targets are passed to Process.Start so the system opens them
' outside the viewer.
Option Strict On

Imports System.Diagnostics
Imports CefSharp
Imports CefSharp.Handler

Public Class CefBrowserRequestHandler
	Inherits RequestHandler

	Protected Overrides Function OnBeforeBrowse(chromiumWebBrowser As IWebBrowser, browser As CefSharp.IBrowser, frame As IFrame, request As IRequest, userGesture As Boolean, isRedirect As Boolean) As Boolean
        ' False lets the navigation go ahead; True cancels it.
        If request.Url.StartsWith("localfolder") OrElse request.Url.StartsWith("devtools") Then
            Return False
        Else
            'Open in a web browser if external link
            If request.Url.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse request.Url.StartsWith("https://", StringComparison.OrdinalIgnoreCase) OrElse request.Url.StartsWith("mailto:", StringComparison.OrdinalIgnoreCase) Then
                Process.Start(request.Url)
            End If
            ' Navigation to any other scheme is cancelled without opening anything.
            Return True
        End If
    End Function
End Class
