' Lets every key through to the browser except an F12 key-down, which opens Chromium's developer
' tools for the page and is reported as handled.
Option Strict On

Imports CefSharp

Public Class CefBrowserKeyboardHandler
	Implements IKeyboardHandler
	Public Function OnPreKeyEvent(chromiumWebBrowser As IWebBrowser, browser As IBrowser, type As KeyType, windowsKeyCode As Integer, nativeKeyCode As Integer, modifiers As CefEventFlags, isSystemKey As Boolean, ByRef isKeyboardShortcut As Boolean) As Boolean Implements IKeyboardHandler.OnPreKeyEvent
		' False before the event leaves every key to the browser and to OnKeyEvent.
		Return False
	End Function

    Public Function OnKeyEvent(chromiumWebBrowser As IWebBrowser, browser As IBrowser, type As KeyType, windowsKeyCode As Integer, nativeKeyCode As Integer, modifiers As CefEventFlags, isSystemKey As Boolean) As Boolean Implements IKeyboardHandler.OnKeyEvent
        ' Modifiers are not checked, so Ctrl+F12 or Shift+F12 also opens the tools.
        If type = KeyType.RawKeyDown AndAlso windowsKeyCode = Convert.ToInt32(Keys.F12) Then
            'May open at right to allow view catch JS errors in console
            browser.ShowDevTools()
            Return True
        End If
        Return False
    End Function
End Class
