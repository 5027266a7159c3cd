' Wraps an Infragistics toolbars manager, utmMain, re-raising its tool clicks as this control's
' own ToolClick event and exposing its root tools collection. Callers add buttons and popup menus
' by name. Each new tool is first registered in the root collection, then placed either on the
' toolbar keyed "utbMain" or inside a named popup menu, so a menu must be added before the items
' that go in it.
#Region "Import Statements"
Imports FENRIZA.Court.CourtConstants
Imports FENRIZA.Court.CourtData
Imports Infragistics.Win.UltraWinToolbars
Imports FENRIZA.FENRIZALib
Imports FENRIZA.DradaNo
Imports C1.Win.C1FlexGrid

#End Region

Public Class ucToolBar
#Region "Private Data Members"


#End Region

#Region "Custom Click Event"
    Public Event ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
    ''' <summary>
    ''' Passes the manager's sender and arguments through unchanged, so handlers never need to reach
    ''' into utmMain.
    ''' </summary>
    Private Sub utmMain_ToolClick(sender As Object, e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMain.ToolClick
        RaiseEvent ToolClick(sender, e)
    End Sub

#End Region
#Region "ToolBar Properties"


    Public ReadOnly Property Tools() As RootToolsCollection
        Get
            Return utmMain.Tools
        End Get
    End Property

#End Region


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "ToolBar Methods"
    ''' <summary>
    ''' Use this with EndUpdate to wrap a batch of AddButton or AddMenu calls. Both calls pass
    ''' straight through to utmMain.
    ''' </summary>
    Public Sub BeginUpdate()
        utmMain.BeginUpdate()
    End Sub

    Public Sub EndUpdate()
        utmMain.EndUpdate()
    End Sub
    Public Sub AddButton(ByVal name As String, ByVal caption As String, ByVal smallimage As Bitmap, ByVal largeimage As Bitmap, ByVal style As ToolDisplayStyle, Optional ByVal parentmenuname As String = "")
        Dim btn As ButtonTool
        Dim parentTool As ToolBase
        Dim parentMenu As PopupMenuTool

        ' A duplicate name returns silently, so the existing tool keeps its caption, images and
        ' placement.
        If utmMain.Tools.Exists(name) Then Exit Sub
        btn = New ButtonTool(name)
        With btn
            .SharedProps.Caption = caption
            .SharedProps.AppearancesSmall.Appearance.Image = smallimage
            .SharedProps.AppearancesLarge.Appearance.Image = largeimage
            .SharedProps.DisplayStyle = style
        End With
        ' The tool must be in the root collection first, because AddTool below refers to it only
        ' by its key.
        utmMain.Tools.Add(btn)
        ' An empty name places the tool on the main toolbar, but Nothing throws on Length.
        If parentmenuname.Length > 0 Then
            parentTool = Nothing
            parentMenu = Nothing
            ' A missing parent key is swallowed and parentTool stays Nothing, so the button is
            ' registered but shown nowhere.
            Try
                parentTool = utmMain.Tools(parentmenuname)
            Catch
            End Try
            ' A parent that exists but is not a popup menu also leaves the button unplaced.
            parentMenu = TryCast(parentTool, PopupMenuTool)
            If (parentMenu IsNot Nothing) Then
                parentMenu.Tools.AddTool(name)
            End If
        Else
            'add to toolbar
            utmMain.Toolbars("utbMain").Tools.AddTool(name)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors AddButton but creates a PopupMenuTool, which lets menus nest and gives later calls a
    ''' parent to name.
    ''' </summary>
    Public Sub AddMenu(ByVal name As String, ByVal caption As String, ByVal smallimage As Bitmap, ByVal largeimage As Bitmap, ByVal style As ToolDisplayStyle, Optional ByVal parentmenuname As String = "")
        Dim btn As PopupMenuTool
        Dim parentTool As ToolBase
        Dim parentMenu As PopupMenuTool

        If utmMain.Tools.Exists(name) Then Exit Sub
        btn = New PopupMenuTool(name)
        With btn
            .SharedProps.Caption = caption
            .SharedProps.AppearancesSmall.Appearance.Image = smallimage
            .SharedProps.AppearancesLarge.Appearance.Image = largeimage
            .SharedProps.DisplayStyle = style
        End With
        utmMain.Tools.Add(btn)

        If parentmenuname.Length > 0 Then
            parentTool = Nothing
            parentMenu = Nothing
            Try
                parentTool = utmMain.Tools(parentmenuname)
            Catch
            End Try
            parentMenu = TryCast(parentTool, PopupMenuTool)
            If (parentMenu IsNot Nothing) Then
                parentMenu.Tools.AddTool(name)
            End If
        Else
            'add to toolbar
            utmMain.Toolbars("utbMain").Tools.AddTool(name)
        End If
    End Sub
#End Region

End Class
