Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.Misc

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class myCasePartiesGeneral
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(myCasePartiesGeneral))
        Me.ugbParties2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlParty = New System.Windows.Forms.Panel()
        Me.fg = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.ugbParties2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParties2.SuspendLayout()
        Me.pnlParty.SuspendLayout()
        CType(Me.fg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbParties2
        '
        Me.ugbParties2.Controls.Add(Me.pnlParty)
        Me.ugbParties2.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Appearance1.Image = My.Resources.Resources.User_Group_Business_16
        Me.ugbParties2.HeaderAppearance = Appearance1
        Me.ugbParties2.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbParties2.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbParties2.Location = New System.Drawing.Point(0, 0)
        Me.ugbParties2.Name = "ugbParties2"
        Me.ugbParties2.Size = New System.Drawing.Size(537, 156)
        Me.ugbParties2.TabIndex = 36
        Me.ugbParties2.Text = "Parties"
        Me.ugbParties2.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'pnlParty
        '
        Me.pnlParty.Controls.Add(Me.fg)
        Me.pnlParty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlParty.Location = New System.Drawing.Point(3, 22)
        Me.pnlParty.Name = "pnlParty"
        Me.pnlParty.Size = New System.Drawing.Size(531, 131)
        Me.pnlParty.TabIndex = 0
        '
        'fg
        '
        Me.fg.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fg.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fg.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fg.BackColor = System.Drawing.Color.AliceBlue
        Me.fg.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fg.ColumnInfo = resources.GetString("fg.ColumnInfo")
        Me.fg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fg.ExtendLastCol = True
        Me.fg.Location = New System.Drawing.Point(0, 0)
        Me.fg.Name = "fg"
        Me.fg.Rows.Count = 13
        Me.fg.Rows.DefaultSize = 17
        Me.fg.Rows.MinSize = 20
        Me.fg.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fg.Size = New System.Drawing.Size(531, 131)
        Me.fg.StyleInfo = resources.GetString("fg.StyleInfo")
        Me.fg.TabIndex = 4
        '
        'myCasePartiesGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ugbParties2)
        Me.Name = "myCasePartiesGeneral"
        Me.Size = New System.Drawing.Size(537, 156)
        CType(Me.ugbParties2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParties2.ResumeLayout(False)
        Me.pnlParty.ResumeLayout(False)
        CType(Me.fg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ugbParties2 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents pnlParty As System.Windows.Forms.Panel
    Friend WithEvents fg As C1FlexGrid
End Class
