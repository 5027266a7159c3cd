' A user control that shows a case's dockets in a list on one panel, with an image viewer and a
' docket-code tree on the right side. Load builds the ucCaseDockets list and passes this control
' to it, and key presses here are forwarded to that list. SelectImage switches to the Image tab,
' shows the chosen docket's image in a ucImage that is created on first use, and then reveals the
' docket-code tree, which is built only once from the global docket codes. Double-clicking a code
' in the tree writes it onto the docket selected in the list. DocketsControl is only set in Load,
' so every later handler relies on Load having run.
Option Explicit On
Imports System.Collections.Specialized
Imports FENRIZA.Court.Business
Imports FENRIZA.SharedRemoting


Public Class ucCaseDocketsControl
    Inherits DradaNo.FENRIZABaseCollectionUC

    Private mcGlobal As FENRIZA.Court.Business.cGlobal
    Private mcCase As FENRIZA.Court.Business.cCase
    Private DocketsControl As ucCaseDockets = Nothing
    Private _ImageControl As ucImage = Nothing
    ''' <summary>
    ''' Set by LoadDocketTree after every code has been added, so ShowDocketTree builds the tree
    ''' only on its first successful call.
    ''' </summary>
    Private _DocketTreeLoaded As Boolean = False

    Public Sub New(ByVal pcCase As FENRIZA.Court.Business.cCase, ByRef pcGlobal As cGlobal)
        MyBase.New(CType(pcCase.CaseDockets, FENRIZA.SharedRemoting.IPTGBaseClassCollection))
        InitializeComponent()
        mcCase = pcCase
        mcGlobal = pcGlobal
    End Sub

    ''' <summary>
    ''' Works the same as the other constructor but takes the shared cGlobal from
    ''' CourtGlobal.Globals.
    ''' </summary>
    Public Sub New(ByVal pcCase As FENRIZA.Court.Business.cCase)
        MyBase.New(CType(pcCase.CaseDockets, FENRIZA.SharedRemoting.IPTGBaseClassCollection))
        InitializeComponent()
        mcCase = pcCase
        mcGlobal = CourtGlobal.Globals
    End Sub

    Public ReadOnly Property ImageControl As ucImage
        Get
            ' The viewer is built lazily from every docket of the case. Each is keyed as table
            ' name, a pipe, then CaseDocketID, so table X with ID 42 gives "X|42".
            ' ListDictionary.Add throws if two dockets produce the same key.
            If _ImageControl Is Nothing Then
                Dim ld As New ListDictionary
                Dim idx As Integer = 0
                For Each cd As cCaseDocket In mcCase.CaseDockets
                    ld.Add(cd.GetTableName & "|" & cd.CaseDocketID.ToString, cd)
                    idx += 1
                Next
                _ImageControl = New ucImage(ld)
                pnlImageControl.Controls.Add(_ImageControl)
                _ImageControl.Dock = DockStyle.Fill
                _ImageControl.BringToFront()
                ' LoadImages finds the viewer by this name in pnlImageControl.Controls.
                _ImageControl.Name = "ImageControl"
            End If
            Return _ImageControl
        End Get
    End Property

    Public ReadOnly Property CaseDockets() As FENRIZA.Court.Business.cCaseDockets
        Get
            Return mcCase.CaseDockets
        End Get
    End Property

    Public Sub ucCaseDocketsControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Back

                Case Keys.Return

            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try

        ' The event is forwarded after the Try block for every key, so an exception raised by the
        ' list is not caught here.
        DocketsControl.ucCaseDockets_KeyDown(sender, e)
    End Sub

    Private Sub ucCaseDocketsControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Build and display list of RecordDockets for this Case
            DocketsControl = New ucCaseDockets(mcCase, mcGlobal, Me)
            DocketsControl.Name = "ucDockets"
            pnlDockets.Controls.Add(DocketsControl)
            DocketsControl.Dock = DockStyle.Fill
            DocketsControl.BringToFront()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Sub RefreshCaseDockets()
        Try

            ' Redraws only when the collection reports an added docket. It keeps the selected
            ' ucCaseDocket, clears and reloads the panel, and then reselects that same object.
            If DocketsControl.CaseDockets.CaseDocketAdded Then
                'Redraw the controls with current docket child item values
                Dim di As ucCaseDocket = DocketsControl.SelecteducCaseDocket
                DocketsControl.pnlCaseDockets.Controls.Clear()
                DocketsControl.LoadCaseDockets()
                DocketsControl.SelectucCaseDocket(di, False)
            End If

        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Public Sub SelectImage(ByRef pcCasedocket As cCaseDocket)
        Try
            ' Let the ROA section know that we are going to view the Image, not the data
            utcRightSide.Tabs("Image").Selected = True
            LoadImages(pcCasedocket)
            ShowDocketTree()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub
    Private Sub LoadImages(ByRef pcCaseDocket As cCaseDocket)

        Try
            ' Reading ImageControl here creates the viewer if needed, so the lookup by name below
            ' finds it. The Finally block unfreezes painting even when loading fails.
            CourtGlobal.FreezePainting(ImageControl, True)
            pnlData.Controls.Clear()
            CType(pnlImageControl.Controls("ImageControl"), ucImage).SelectImage(pcCaseDocket.GetTableName, pcCaseDocket.ID.ToString, 1, 1, False, 0)
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        Finally
            CourtGlobal.FreezePainting(ImageControl, False)
        End Try

    End Sub
    Private Sub ShowDocketTree()
        If Not _DocketTreeLoaded Then
            LoadDocketTree()
        End If
        Try
            ' Hides the data panel and brings the tree forward in its place.
            pnlData.Visible = False
            pnlData.SendToBack()
            pnlDocketTree.Visible = True
            pnlDocketTree.BringToFront()
            tvDocketCodes.Nodes("DocketCodes").Expand()
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub LoadDocketTree()
        Try
            ' Each code's Category is split on dots, and each segment becomes a child node keyed
            ' by its text. For example, "A.B" puts the entry under DocketCodes > A > B, and codes
            ' that share a prefix share those nodes.
            Dim parentNode As TreeNode = tvDocketCodes.Nodes.Add("DocketCodes")
            parentNode.Name = "DocketCodes"
            For Each dkC As cDocketCode In CourtGlobal.Globals.DocketCodes
                Dim str As String = dkC.TreeViewEntry
                Dim spl() As String = dkC.Category.Split(".".ToCharArray)
                Dim tn As TreeNode = parentNode
                For Each sp As String In spl
                    If Not tn.Nodes.ContainsKey(sp) Then
                        tn = tn.Nodes.Add(sp)
                        tn.Name = sp
                    Else
                        tn = tn.Nodes(sp)

                    End If
                Next
                Dim tnDK As TreeNode = tn.Nodes.Add(str)
                ' Only leaf entries carry a Tag, which is how the double-click handler tells them
                ' from category nodes.
                tnDK.Tag = dkC
            Next
            _DocketTreeLoaded = True
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub tvDocketCodes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvDocketCodes.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter toggles the selected node. With no node selected, SelectedNode is
                    ' Nothing and the error goes to ShowError.
                    If Me.tvDocketCodes.SelectedNode.IsExpanded Then
                        Me.tvDocketCodes.SelectedNode.Collapse()
                    Else
                        Me.tvDocketCodes.SelectedNode.Expand()
                    End If
            End Select
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub

    Private Sub tvDocketCodes_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvDocketCodes.NodeMouseDoubleClick
        Try
            Dim nd As TreeNode = e.Node
            ' Category nodes have no Tag and are ignored. For a code, its ID is set on the
            ' selected docket's business object and its code text is shown in that docket's text
            ' box.
            If Not nd.Tag Is Nothing Then
                Dim dk As cDocketCode = CType(nd.Tag, cDocketCode)
                DocketsControl.SelecteducCaseDocket.CaseDocket.DocketCodeID = dk.DocketCodeID
                DocketsControl.SelecteducCaseDocket.txtDocketCode.Text = dk.DocketCode
            End If
        Catch ex As Exception
            CourtGlobal.ShowError(ex, "")
        End Try
    End Sub


End Class
