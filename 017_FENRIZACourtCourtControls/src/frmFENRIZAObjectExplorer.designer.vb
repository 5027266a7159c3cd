<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFENRIZAObjectExplorer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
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
        Me.components = New System.ComponentModel.Container
        Dim DockAreaPane1 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, New System.Guid("92478635-cf1b-44c5-9897-a496382283a7"))
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("0ef1623e-d6a7-4da2-b0e0-4a6b7d69d0d8"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("92478635-cf1b-44c5-9897-a496382283a7"), -1)
        Dim DockAreaPane2 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.Floating, New System.Guid("6d1961ef-cd16-446a-be4d-bdac5876f6f2"))
        Dim DockAreaPane3 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedTop, New System.Guid("2ea7fb80-a437-4670-a183-6b0c6e625395"))
        Dim DockableControlPane2 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("cff7f9c2-2430-4a55-88ec-9d22dd953393"), New System.Guid("6d1961ef-cd16-446a-be4d-bdac5876f6f2"), 0, New System.Guid("2ea7fb80-a437-4670-a183-6b0c6e625395"), 0)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFENRIZAObjectExplorer))
        Me.pnlTableList = New FENRIZA.Court.CourtControls.ucTableTree
        Me.ClassFieldListing = New FENRIZA.Court.CourtControls.ucFENRIZAClassFieldListing
        Me.UltraDockManager1 = New Infragistics.Win.UltraWinDock.UltraDockManager(Me.components)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom = New Infragistics.Win.UltraWinDock.UnpinnedTabArea
        Me.aut_frmFENRIZAObjectExplorerAutoHideControl = New Infragistics.Win.UltraWinDock.AutoHideControl
        Me.WindowDockingArea1 = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me.DockableWindow1 = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.DockableWindow2 = New Infragistics.Win.UltraWinDock.DockableWindow
        Me.WindowDockingArea4 = New Infragistics.Win.UltraWinDock.WindowDockingArea
        Me.WindowDockingArea2 = New Infragistics.Win.UltraWinDock.WindowDockingArea
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WindowDockingArea1.SuspendLayout()
        Me.DockableWindow1.SuspendLayout()
        Me.DockableWindow2.SuspendLayout()
        Me.WindowDockingArea2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTableList
        '
        Me.pnlTableList.Location = New System.Drawing.Point(0, 19)
        Me.pnlTableList.Name = "pnlTableList"
        Me.pnlTableList.SelectedType = Nothing
        Me.pnlTableList.Size = New System.Drawing.Size(180, 436)
        Me.pnlTableList.TabIndex = 5
        '
        'ClassFieldListing
        '
        Me.ClassFieldListing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ClassFieldListing.Location = New System.Drawing.Point(0, 20)
        Me.ClassFieldListing.Name = "ClassFieldListing"
        Me.ClassFieldListing.SelectedType = Nothing
        Me.ClassFieldListing.Size = New System.Drawing.Size(492, 450)
        Me.ClassFieldListing.TabIndex = 7
        '
        'UltraDockManager1
        '
        DockableControlPane1.Control = Me.pnlTableList
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(54, 90, 200, 100)
        DockableControlPane1.Size = New System.Drawing.Size(100, 100)
        DockableControlPane1.Text = "Table List"
        DockAreaPane1.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockAreaPane1.DockedBefore = New System.Guid("6d1961ef-cd16-446a-be4d-bdac5876f6f2")
        DockAreaPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1})
        DockAreaPane1.Size = New System.Drawing.Size(180, 475)
        DockAreaPane2.DockedBefore = New System.Guid("2ea7fb80-a437-4670-a183-6b0c6e625395")
        DockAreaPane2.FloatingLocation = New System.Drawing.Point(537, 230)
        DockAreaPane2.Size = New System.Drawing.Size(100, 100)
        DockableControlPane2.Control = Me.ClassFieldListing
        DockableControlPane2.FlyoutSize = New System.Drawing.Size(-1, 94)
        DockableControlPane2.Maximized = True
        DockableControlPane2.OriginalControlBounds = New System.Drawing.Rectangle(262, 56, 200, 100)
        DockableControlPane2.Size = New System.Drawing.Size(100, 100)
        DockableControlPane2.Text = "ClassFieldListing"
        DockAreaPane3.FloatingLocation = New System.Drawing.Point(537, 230)
        DockAreaPane3.Maximized = True
        DockAreaPane3.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane2})
        DockAreaPane3.Size = New System.Drawing.Size(492, 470)
        Me.UltraDockManager1.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane1, DockAreaPane2, DockAreaPane3})
        Me.UltraDockManager1.HostControl = Me
        Me.UltraDockManager1.WindowStyle = Infragistics.Win.UltraWinDock.WindowStyle.Office2010Window
        '
        '_frmFENRIZAObjectExplorerUnpinnedTabAreaLeft
        '
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft.Location = New System.Drawing.Point(0, 0)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft.Name = "_frmFENRIZAObjectExplorerUnpinnedTabAreaLeft"
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft.Owner = Me.UltraDockManager1
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft.Size = New System.Drawing.Size(0, 475)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft.TabIndex = 0
        '
        '_frmFENRIZAObjectExplorerUnpinnedTabAreaRight
        '
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight.Dock = System.Windows.Forms.DockStyle.Right
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight.Location = New System.Drawing.Point(677, 0)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight.Name = "_frmFENRIZAObjectExplorerUnpinnedTabAreaRight"
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight.Owner = Me.UltraDockManager1
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight.Size = New System.Drawing.Size(0, 475)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight.TabIndex = 1
        '
        '_frmFENRIZAObjectExplorerUnpinnedTabAreaTop
        '
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop.Dock = System.Windows.Forms.DockStyle.Top
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop.Location = New System.Drawing.Point(0, 0)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop.Name = "_frmFENRIZAObjectExplorerUnpinnedTabAreaTop"
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop.Owner = Me.UltraDockManager1
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop.Size = New System.Drawing.Size(677, 0)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop.TabIndex = 2
        '
        '_frmFENRIZAObjectExplorerUnpinnedTabAreaBottom
        '
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom.Location = New System.Drawing.Point(0, 475)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom.Name = "_frmFENRIZAObjectExplorerUnpinnedTabAreaBottom"
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom.Owner = Me.UltraDockManager1
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom.Size = New System.Drawing.Size(677, 0)
        Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom.TabIndex = 3
        '
        'aut_frmFENRIZAObjectExplorerAutoHideControl
        '
        Me.aut_frmFENRIZAObjectExplorerAutoHideControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aut_frmFENRIZAObjectExplorerAutoHideControl.Location = New System.Drawing.Point(0, 21)
        Me.aut_frmFENRIZAObjectExplorerAutoHideControl.Name = "aut_frmFENRIZAObjectExplorerAutoHideControl"
        Me.aut_frmFENRIZAObjectExplorerAutoHideControl.Owner = Me.UltraDockManager1
        Me.aut_frmFENRIZAObjectExplorerAutoHideControl.Size = New System.Drawing.Size(677, 99)
        Me.aut_frmFENRIZAObjectExplorerAutoHideControl.TabIndex = 4
        '
        'WindowDockingArea1
        '
        Me.WindowDockingArea1.Controls.Add(Me.DockableWindow1)
        Me.WindowDockingArea1.Dock = System.Windows.Forms.DockStyle.Left
        Me.WindowDockingArea1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowDockingArea1.Location = New System.Drawing.Point(0, 0)
        Me.WindowDockingArea1.Name = "WindowDockingArea1"
        Me.WindowDockingArea1.Owner = Me.UltraDockManager1
        Me.WindowDockingArea1.Size = New System.Drawing.Size(185, 475)
        Me.WindowDockingArea1.TabIndex = 6
        '
        'DockableWindow1
        '
        Me.DockableWindow1.Controls.Add(Me.pnlTableList)
        Me.DockableWindow1.Location = New System.Drawing.Point(0, 20)
        Me.DockableWindow1.Name = "DockableWindow1"
        Me.DockableWindow1.Owner = Me.UltraDockManager1
        Me.DockableWindow1.Size = New System.Drawing.Size(180, 455)
        Me.DockableWindow1.TabIndex = 9
        '
        'DockableWindow2
        '
        Me.DockableWindow2.Controls.Add(Me.ClassFieldListing)
        Me.DockableWindow2.Location = New System.Drawing.Point(0, 0)
        Me.DockableWindow2.Name = "DockableWindow2"
        Me.DockableWindow2.Owner = Me.UltraDockManager1
        Me.DockableWindow2.Size = New System.Drawing.Size(492, 470)
        Me.DockableWindow2.TabIndex = 10
        '
        'WindowDockingArea4
        '
        Me.WindowDockingArea4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WindowDockingArea4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowDockingArea4.Location = New System.Drawing.Point(4, 4)
        Me.WindowDockingArea4.Name = "WindowDockingArea4"
        Me.WindowDockingArea4.Owner = Me.UltraDockManager1
        Me.WindowDockingArea4.Size = New System.Drawing.Size(100, 100)
        Me.WindowDockingArea4.TabIndex = 0
        '
        'WindowDockingArea2
        '
        Me.WindowDockingArea2.Controls.Add(Me.DockableWindow2)
        Me.WindowDockingArea2.Dock = System.Windows.Forms.DockStyle.Top
        Me.WindowDockingArea2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowDockingArea2.Location = New System.Drawing.Point(185, 0)
        Me.WindowDockingArea2.Name = "WindowDockingArea2"
        Me.WindowDockingArea2.Owner = Me.UltraDockManager1
        Me.WindowDockingArea2.Size = New System.Drawing.Size(492, 475)
        Me.WindowDockingArea2.TabIndex = 8
        '
        'frmFENRIZAObjectExplorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(677, 475)
        Me.Controls.Add(Me.aut_frmFENRIZAObjectExplorerAutoHideControl)
        Me.Controls.Add(Me.WindowDockingArea2)
        Me.Controls.Add(Me.WindowDockingArea1)
        Me.Controls.Add(Me._frmFENRIZAObjectExplorerUnpinnedTabAreaBottom)
        Me.Controls.Add(Me._frmFENRIZAObjectExplorerUnpinnedTabAreaTop)
        Me.Controls.Add(Me._frmFENRIZAObjectExplorerUnpinnedTabAreaLeft)
        Me.Controls.Add(Me._frmFENRIZAObjectExplorerUnpinnedTabAreaRight)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFENRIZAObjectExplorer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FENRIZA Object Explorer"
        CType(Me.UltraDockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WindowDockingArea1.ResumeLayout(False)
        Me.DockableWindow1.ResumeLayout(False)
        Me.DockableWindow2.ResumeLayout(False)
        Me.WindowDockingArea2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraDockManager1 As Infragistics.Win.UltraWinDock.UltraDockManager
    Friend WithEvents aut_frmFENRIZAObjectExplorerAutoHideControl As Infragistics.Win.UltraWinDock.AutoHideControl
    Friend WithEvents _frmFENRIZAObjectExplorerUnpinnedTabAreaTop As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmFENRIZAObjectExplorerUnpinnedTabAreaBottom As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmFENRIZAObjectExplorerUnpinnedTabAreaLeft As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents _frmFENRIZAObjectExplorerUnpinnedTabAreaRight As Infragistics.Win.UltraWinDock.UnpinnedTabArea
    Friend WithEvents pnlTableList As ucTableTree
    Friend WithEvents WindowDockingArea1 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow1 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents ClassFieldListing As ucFENRIZAClassFieldListing
    Friend WithEvents WindowDockingArea2 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow2 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents WindowDockingArea4 As Infragistics.Win.UltraWinDock.WindowDockingArea
End Class
