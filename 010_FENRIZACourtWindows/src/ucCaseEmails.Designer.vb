<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseEmails
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseEmails))
        Me.ugbCaseEmails = New Infragistics.Win.Misc.UltraGroupBox
        Me.fgCaseEmails = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlCaseEmail = New System.Windows.Forms.Panel
        Me.utmDockets = New System.Windows.Forms.ToolStrip
        Me.btnCancelPendingEmail = New System.Windows.Forms.ToolStripButton
        Me.btnSendPendingEmail = New System.Windows.Forms.ToolStripButton
        CType(Me.ugbCaseEmails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseEmails.SuspendLayout()
        CType(Me.fgCaseEmails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utmDockets.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbCaseEmails
        '
        Me.ugbCaseEmails.Controls.Add(Me.fgCaseEmails)
        Me.ugbCaseEmails.Controls.Add(Me.utmDockets)
        Me.ugbCaseEmails.Dock = System.Windows.Forms.DockStyle.Top
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbCaseEmails.HeaderAppearance = Appearance1
        Me.ugbCaseEmails.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded2
        Me.ugbCaseEmails.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCaseEmails.Location = New System.Drawing.Point(0, 0)
        Me.ugbCaseEmails.Name = "ugbCaseEmails"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCaseEmails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCaseEmails, Nothing)
        Me.ugbCaseEmails.Size = New System.Drawing.Size(1179, 144)
        Me.ugbCaseEmails.TabIndex = 9
        Me.ugbCaseEmails.Text = "Emails"
        Me.ugbCaseEmails.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'fgCaseEmails
        '
        Me.fgCaseEmails.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCaseEmails.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgCaseEmails.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgCaseEmails.BackColor = System.Drawing.Color.AliceBlue
        Me.fgCaseEmails.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgCaseEmails.ColumnInfo = resources.GetString("fgCaseEmails.ColumnInfo")
        Me.fgCaseEmails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCaseEmails.ExtendLastCol = True
        Me.fgCaseEmails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgCaseEmails.Location = New System.Drawing.Point(3, 46)
        Me.fgCaseEmails.Name = "fgCaseEmails"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgCaseEmails, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgCaseEmails, Nothing)
        Me.fgCaseEmails.Rows.Count = 1
        Me.fgCaseEmails.Rows.DefaultSize = 19
        Me.fgCaseEmails.Rows.MinSize = 20
        Me.fgCaseEmails.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCaseEmails.Size = New System.Drawing.Size(1173, 95)
        Me.fgCaseEmails.StyleInfo = resources.GetString("fgCaseEmails.StyleInfo")
        Me.fgCaseEmails.TabIndex = 7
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
        Me.Splitter1.Location = New System.Drawing.Point(0, 144)
        Me.Splitter1.Name = "Splitter1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Splitter1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Splitter1, Nothing)
        Me.Splitter1.Size = New System.Drawing.Size(1179, 3)
        Me.Splitter1.TabIndex = 13
        Me.Splitter1.TabStop = False
        '
        'pnlCaseEmail
        '
        Me.pnlCaseEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCaseEmail.Location = New System.Drawing.Point(0, 147)
        Me.pnlCaseEmail.Name = "pnlCaseEmail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlCaseEmail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlCaseEmail, Nothing)
        Me.pnlCaseEmail.Size = New System.Drawing.Size(1179, 407)
        Me.pnlCaseEmail.TabIndex = 14
        '
        'utmDockets
        '
        Me.utmDockets.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.utmDockets.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.utmDockets.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSendPendingEmail, Me.btnCancelPendingEmail})
        Me.utmDockets.Location = New System.Drawing.Point(3, 21)
        Me.utmDockets.Name = "utmDockets"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.utmDockets, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.utmDockets, Nothing)
        Me.utmDockets.Size = New System.Drawing.Size(1173, 25)
        Me.utmDockets.TabIndex = 15
        Me.utmDockets.Text = "ToolStrip1"
        '
        'btnCancelPendingEmail
        '
        Me.btnCancelPendingEmail.AccessibleName = ""
        Me.btnCancelPendingEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnCancelPendingEmail.Image = My.Resources.Email_4_Delete
        Me.btnCancelPendingEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCancelPendingEmail.Name = "btnCancelPendingEmail"
        Me.btnCancelPendingEmail.Size = New System.Drawing.Size(142, 22)
        Me.btnCancelPendingEmail.Text = "Cancel Pending Email"
        '
        'btnSendPendingEmail
        '
        Me.btnSendPendingEmail.AccessibleName = ""
        Me.btnSendPendingEmail.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnSendPendingEmail.Image = My.Resources.Email_4_Check
        Me.btnSendPendingEmail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSendPendingEmail.Name = "btnSendPendingEmail"
        Me.btnSendPendingEmail.Size = New System.Drawing.Size(132, 22)
        Me.btnSendPendingEmail.Text = "Send Pending Email"
        '
        'ucCaseEmails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlCaseEmail)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.ugbCaseEmails)
        Me.Name = "ucCaseEmails"
        Me.Size = New System.Drawing.Size(1179, 554)
        CType(Me.ugbCaseEmails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseEmails.ResumeLayout(False)
        Me.ugbCaseEmails.PerformLayout()
        CType(Me.fgCaseEmails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utmDockets.ResumeLayout(False)
        Me.utmDockets.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ugbCaseEmails As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgCaseEmails As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlCaseEmail As System.Windows.Forms.Panel
    Friend WithEvents utmDockets As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSendPendingEmail As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCancelPendingEmail As System.Windows.Forms.ToolStripButton
End Class
