' Declares the designer half of a docket user control built on FENRIZABaseCollectionUC. It lays
' out a one-row fgNewDocket grid docked at the top for entry, an fgDockets grid filling the rest
' for the list, and a hidden autocomplete list box. Dispose runs DisposeMyStuff before the
' designer components and the base class. The fields below hold per-instance state, apart from the
' shared _bJustAddedRow. Three public events let a host react to selection, record actions and
' context-menu requests.
Imports System.Math
Imports FENRIZA.Common
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZA.Court.CourtControls
Imports FENRIZA.GalsaLix
Imports C1.Win.C1FlexGrid
Imports FENRIZA
Imports FENRIZA.CommonConstants
Imports FENRIZA.Common.Constants
Imports CitationScanTransmitterInternal
Imports System.Collections.Generic
Imports CourtConstants

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucCaseDocketGrid2
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if DisposeMyStuff throws.
        ' DisposeMyStuff sits outside the disposing check, so it runs on both the Dispose and
        ' finalizer paths.
        Try
            DisposeMyStuff()

            ' Only dispose the designer components on an explicit Dispose. On the finalizer path
            ' other managed objects may already be finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseDocketGrid2))
        Me.fgNewDocket = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ttpToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.listBoxAutoComplete = New FENRIZA.Court.CourtControls.FENRIZAListBox(Me.components)
        CType(Me.fgNewDocket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgNewDocket
        '
        Me.fgNewDocket.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgNewDocket.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgNewDocket.AutoGenerateColumns = False
        Me.fgNewDocket.AutoResize = True
        Me.fgNewDocket.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgNewDocket.ColumnInfo = resources.GetString("fgNewDocket.ColumnInfo")
        Me.fgNewDocket.Dock = System.Windows.Forms.DockStyle.Top
        Me.fgNewDocket.ExtendLastCol = True
        Me.fgNewDocket.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgNewDocket.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgNewDocket.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgNewDocket.Location = New System.Drawing.Point(0, 0)
        Me.fgNewDocket.Name = "fgNewDocket"
        Me.fgNewDocket.Rows.Count = 1
        Me.fgNewDocket.Rows.DefaultSize = 17
        Me.fgNewDocket.Rows.MinSize = 21
        Me.fgNewDocket.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.fgNewDocket.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgNewDocket.ShowCursor = True
        Me.fgNewDocket.Size = New System.Drawing.Size(962, 43)
        Me.fgNewDocket.StyleInfo = resources.GetString("fgNewDocket.StyleInfo")
        Me.fgNewDocket.TabIndex = 1
        '
        'fgDockets
        '
        Me.fgDockets.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDockets.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.fgDockets.AutoGenerateColumns = False
        Me.fgDockets.AutoResize = True
        Me.fgDockets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDockets.ColumnInfo = resources.GetString("fgDockets.ColumnInfo")
        Me.fgDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDockets.ExtendLastCol = True
        Me.fgDockets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgDockets.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown
        Me.fgDockets.Location = New System.Drawing.Point(0, 43)
        Me.fgDockets.Name = "fgDockets"
        Me.fgDockets.Rows.Count = 1
        Me.fgDockets.Rows.DefaultSize = 17
        Me.fgDockets.Rows.Fixed = 0
        Me.fgDockets.Rows.MinSize = 30
        Me.fgDockets.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgDockets.ShowCursor = True
        Me.fgDockets.Size = New System.Drawing.Size(962, 379)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 2
        '
        'listBoxAutoComplete
        '
        Me.listBoxAutoComplete.AutoAdjustWidthForItems = False
        Me.listBoxAutoComplete.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.listBoxAutoComplete.FormattingEnabled = True
        Me.listBoxAutoComplete.Location = New System.Drawing.Point(241, 42)
        Me.listBoxAutoComplete.Name = "listBoxAutoComplete"
        Me.listBoxAutoComplete.Size = New System.Drawing.Size(172, 147)
        Me.listBoxAutoComplete.TabIndex = 3
        Me.listBoxAutoComplete.Visible = False
        '
        'ucCaseDocketGrid2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.listBoxAutoComplete)
        Me.Controls.Add(Me.fgDockets)
        Me.Controls.Add(Me.fgNewDocket)
        Me.Name = "ucCaseDocketGrid2"
        Me.Size = New System.Drawing.Size(962, 422)
        CType(Me.fgNewDocket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' Enter and Tab both move across cells, so a user can key a whole docket entry along the
    ''' single row.
    ''' </summary>
    Friend WithEvents fgNewDocket As C1.Win.C1FlexGrid.C1FlexGrid
    ''' <summary>
    ''' Rows.Fixed is 0, so row 0 holds data rather than a header, and ListBox selection mode lets
    ''' the user pick several rows at once.
    ''' </summary>
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ttpToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' It is added to Controls before the grids, so it sits above them in z-order and can float
    ''' over fgDockets when shown.
    ''' </summary>
    Friend WithEvents listBoxAutoComplete As FENRIZA.Court.CourtControls.FENRIZAListBox

#Region " Variables and Initializations"
    ''' <summary>
    ''' This flag is Shared, so all instances of this control use the same value rather than one per
    ''' grid.
    ''' </summary>
    Private Shared _bJustAddedRow As Boolean = False

    Private _AddNewRow As cCaseDocket

    Private _LastItemRemoved As cCaseDocket

    Private _ParentCaseDocketGridControl As ucCaseDocketGridControl

    ' Sorter for dockets.

    Private _listERocordDocketIDS As List(Of Integer)
    Private _multiEditing As Boolean

    ''' <summary>
    ''' List of caseDocket IDs that are have a warrant scanned 
    ''' document associated with them.
    ''' </summary>
    ''' <remarks></remarks>
    Private _warrantCaseDocketIDs As List(Of Integer)

#End Region

#Region "Events defined for triggering an integration code on Docket Scan "
    ''' <summary>
    ''' Handlers get plain EventArgs with no docket data attached.
    ''' </summary>
    Public Event SelectedCaseDocketChanged As SelectedCaseDocketChangedEventHandler

    Public Event ShowRecordAction As ShowRecordActionEventHandler
    Public Event ContextMenuRequested As ContextMenuRequestedEventHandler

    Public Delegate Sub SelectedCaseDocketChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub ShowRecordActionEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    Public Delegate Sub ContextMenuRequestedEventHandler(ByVal sender As Object, ByVal e As FENRIZA.DradaNo.Events.ContextMenuRequestedEventArgs)
    Public Delegate Sub DoubleClickEventHandler(ByVal sender As Object, ByVal e As EventArgs)
#End Region

End Class
