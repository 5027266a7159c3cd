<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucNotifications
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides Dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucNotifications))
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlNotification = New System.Windows.Forms.Panel()
        Me.ugbNotification = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgNotification = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.btnAddRow = New System.Windows.Forms.ToolStripButton()
        Me.btnDeleteRow = New System.Windows.Forms.ToolStripButton()
        CType(Me.ugbNotification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbNotification.SuspendLayout()
        CType(Me.fgNotification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.AliceBlue
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 260)
        Me.Splitter1.Name = "Splitter1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter1, Nothing)
        Me.Splitter1.Size = New System.Drawing.Size(1179, 3)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'pnlNotification
        '
        Me.pnlNotification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNotification.Location = New System.Drawing.Point(0, 263)
        Me.pnlNotification.Name = "pnlNotification"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlNotification, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlNotification, Nothing)
        Me.pnlNotification.Size = New System.Drawing.Size(1179, 291)
        Me.pnlNotification.TabIndex = 14
        '
        'ugbNotification
        '
        Me.ugbNotification.Controls.Add(Me.fgNotification)
        Me.ugbNotification.Controls.Add(Me.tsMain)
        Me.ugbNotification.Dock = System.Windows.Forms.DockStyle.Top
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Me.ugbNotification.HeaderAppearance = Appearance2
        Me.ugbNotification.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbNotification.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbNotification.Location = New System.Drawing.Point(0, 0)
        Me.ugbNotification.Name = "ugbNotification"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbNotification, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbNotification, Nothing)
        Me.ugbNotification.Size = New System.Drawing.Size(1179, 260)
        Me.ugbNotification.TabIndex = 15
        Me.ugbNotification.Text = "Notifications"
        Me.ugbNotification.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'fgNotification
        '
        Me.fgNotification.AllowFiltering = True
        Me.fgNotification.AllowFreezing = C1.Win.C1FlexGrid.AllowFreezingEnum.Columns
        Me.fgNotification.AutoClipboard = True
        Me.fgNotification.AutoGenerateColumns = False
        Me.fgNotification.BackColor = System.Drawing.Color.AliceBlue
        Me.fgNotification.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgNotification.ColumnInfo = "1,1,0,0,0,95,Columns:0{Width:17;AllowSorting:False;Name:""Fixed"";AllowDragging:Fal" &
    "se;Style:""DataType:System.String;TextAlign:LeftCenter;""" &
    ";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgNotification.Cursor = System.Windows.Forms.Cursors.Default
        Me.fgNotification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgNotification.ExtendLastCol = True
        Me.fgNotification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgNotification.Location = New System.Drawing.Point(3, 46)
        Me.fgNotification.Name = "fgNotification"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgNotification, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgNotification, Nothing)
        Me.fgNotification.Rows.Count = 1
        Me.fgNotification.Rows.DefaultSize = 19
        Me.fgNotification.Rows.MinSize = 20
        Me.fgNotification.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.fgNotification.Size = New System.Drawing.Size(1173, 211)
        Me.fgNotification.StyleInfo = resources.GetString("fgNotification.StyleInfo")
        Me.fgNotification.TabIndex = 7
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAddRow, Me.btnDeleteRow})
        Me.tsMain.Location = New System.Drawing.Point(3, 21)
        Me.tsMain.Name = "tsMain"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsMain, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsMain, Nothing)
        Me.tsMain.Size = New System.Drawing.Size(1173, 25)
        Me.tsMain.TabIndex = 17
        Me.tsMain.Text = "ToolStrip1"
        '
        'btnAddRow
        '
        Me.btnAddRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddRow.Image = My.Resources.Resources.Add_16
        Me.btnAddRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddRow.Name = "btnAddRow"
        Me.btnAddRow.Size = New System.Drawing.Size(23, 22)
        Me.btnAddRow.Text = "Add Export Record"
        Me.btnAddRow.ToolTipText = "Add Notification Record"
        Me.btnAddRow.Visible = False
        '
        'btnDeleteRow
        '
        Me.btnDeleteRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeleteRow.Image = My.Resources.Resources.Delete_16
        Me.btnDeleteRow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.btnDeleteRow.Size = New System.Drawing.Size(23, 22)
        Me.btnDeleteRow.Text = "Delete Export Record"
        Me.btnDeleteRow.ToolTipText = "Delete Notification Record"
        '
        'ucNotifications
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlNotification)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.ugbNotification)
        Me.Name = "ucNotifications"
        Me.Size = New System.Drawing.Size(1179, 554)
        CType(Me.ugbNotification, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbNotification.ResumeLayout(False)
        Me.ugbNotification.PerformLayout()
        CType(Me.fgNotification, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FenrizaClassAssigner1 As DradaNo.FENRIZAClassAssigner
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents pnlNotification As Panel
    Friend WithEvents ugbNotification As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgNotification As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tsMain As ToolStrip
    Friend WithEvents btnAddRow As ToolStripButton
    Friend WithEvents btnDeleteRow As ToolStripButton
End Class
