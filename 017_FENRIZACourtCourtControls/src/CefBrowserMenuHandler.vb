' Blanks the browser's right-click menu by clearing its items before it is shown. Each other
' callback returns False or does nothing, so CefSharp's own handling goes on with the now empty
' menu.
Imports CefSharp

Public Class CefBrowserMenuHandler
	Implements IContextMenuHandler
	Public Sub OnBeforeContextMenu(chromiumWebBrowser As IWebBrowser, browser As IBrowser, frame As IFrame, parameters As IContextMenuParams, model As IMenuModel) Implements IContextMenuHandler.OnBeforeContextMenu
		model.Clear()
    End Sub

	Public Sub OnContextMenuDismissed(chromiumWebBrowser As IWebBrowser, browser As IBrowser, frame As IFrame) Implements IContextMenuHandler.OnContextMenuDismissed
	End Sub

	Public Function OnContextMenuCommand(chromiumWebBrowser As IWebBrowser, browser As IBrowser, frame As IFrame, parameters As IContextMenuParams, commandId As CefMenuCommand, eventFlags As CefEventFlags) As Boolean Implements IContextMenuHandler.OnContextMenuCommand
		' False leaves the command to CefSharp; with the menu cleared, none can be chosen.
		Return False
	End Function

	''' <summary>
	''' False lets CefSharp show its default menu, which is empty after OnBeforeContextMenu.
	''' </summary>
	Public Function RunContextMenu(chromiumWebBrowser As IWebBrowser, browser As IBrowser, frame As IFrame, parameters As IContextMenuParams, model As IMenuModel, callback As IRunContextMenuCallback) As Boolean Implements IContextMenuHandler.RunContextMenu
		Return False
	End Function
End Class
