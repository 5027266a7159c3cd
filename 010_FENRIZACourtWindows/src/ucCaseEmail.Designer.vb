<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCaseEmail
    Inherits DradaNo.FENRIZABaseSingleUC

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
        Dim ApprArea As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseEmail))
        Me.ugbCaseEmailDetail = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlEmailDetailsLeft = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.lblFromEmail = New System.Windows.Forms.Label()
        Me.tbFromEmail = New System.Windows.Forms.TextBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.tbEmailSubject = New System.Windows.Forms.TextBox()
        Me.tbEmailBody = New System.Windows.Forms.TextBox()
        Me.tbTo = New System.Windows.Forms.TextBox()
        Me.pnlAttachments = New System.Windows.Forms.Panel()
        Me.fgEmailDocs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tsAttachments = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnViewEmailDoc = New System.Windows.Forms.ToolStripButton()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        CType(Me.ugbCaseEmailDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseEmailDetail.SuspendLayout()
        Me.pnlEmailDetailsLeft.SuspendLayout()
        Me.pnlAttachments.SuspendLayout()
        CType(Me.fgEmailDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsAttachments.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbCaseEmailDetail
        '
        Me.ugbCaseEmailDetail.Controls.Add(Me.pnlEmailDetailsLeft)
        Me.ugbCaseEmailDetail.Dock = System.Windows.Forms.DockStyle.Fill
        ApprArea.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        ApprArea.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        ApprArea.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        ApprArea.FontData.BoldAsString = "True"
        ApprArea.FontData.Name = "Tahoma"
        Me.ugbCaseEmailDetail.HeaderAppearance = ApprArea
        Me.ugbCaseEmailDetail.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.ugbCaseEmailDetail.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbCaseEmailDetail.Location = New System.Drawing.Point(0, 0)
        Me.ugbCaseEmailDetail.Name = "ugbCaseEmailDetail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCaseEmailDetail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCaseEmailDetail, Nothing)
        Me.ugbCaseEmailDetail.Size = New System.Drawing.Size(952, 483)
        Me.ugbCaseEmailDetail.TabIndex = 11
        Me.ugbCaseEmailDetail.Text = "Email Details"
        Me.ugbCaseEmailDetail.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'pnlEmailDetailsLeft
        '
        Me.pnlEmailDetailsLeft.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlEmailDetailsLeft.ColumnCount = 2
        Me.pnlEmailDetailsLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlEmailDetailsLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.lblTo, 0, 1)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.lblFromEmail, 0, 0)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.tbFromEmail, 1, 0)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.lblSubject, 0, 2)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.tbEmailSubject, 1, 2)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.tbEmailBody, 0, 3)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.tbTo, 1, 1)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.pnlAttachments, 0, 4)
        Me.pnlEmailDetailsLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEmailDetailsLeft.Location = New System.Drawing.Point(3, 21)
        Me.pnlEmailDetailsLeft.Name = "pnlEmailDetailsLeft"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlEmailDetailsLeft, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlEmailDetailsLeft, Nothing)
        Me.pnlEmailDetailsLeft.RowCount = 5
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.Size = New System.Drawing.Size(946, 459)
        Me.pnlEmailDetailsLeft.TabIndex = 9
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblTo.Location = New System.Drawing.Point(26, 34)
        Me.lblTo.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblTo.Name = "lblTo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblTo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblTo, Nothing)
        Me.lblTo.Size = New System.Drawing.Size(20, 13)
        Me.lblTo.TabIndex = 7
        Me.lblTo.Text = "To"
        Me.lblTo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblFromEmail
        '
        Me.lblFromEmail.AutoSize = True
        Me.lblFromEmail.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblFromEmail.Location = New System.Drawing.Point(16, 7)
        Me.lblFromEmail.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblFromEmail.Name = "lblFromEmail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblFromEmail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblFromEmail, Nothing)
        Me.lblFromEmail.Size = New System.Drawing.Size(30, 13)
        Me.lblFromEmail.TabIndex = 0
        Me.lblFromEmail.Text = "From"
        Me.lblFromEmail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbFromEmail
        '
        Me.tbFromEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbFromEmail.Enabled = False
        Me.tbFromEmail.Location = New System.Drawing.Point(52, 3)
        Me.tbFromEmail.Name = "tbFromEmail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbFromEmail, "FromAddress")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbFromEmail, "CaseEmail")
        Me.tbFromEmail.Size = New System.Drawing.Size(1118, 20)
        Me.tbFromEmail.TabIndex = 1
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSubject.Location = New System.Drawing.Point(3, 61)
        Me.lblSubject.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblSubject.Name = "lblSubject"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSubject, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSubject, Nothing)
        Me.lblSubject.Size = New System.Drawing.Size(43, 13)
        Me.lblSubject.TabIndex = 4
        Me.lblSubject.Text = "Subject"
        Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbEmailSubject
        '
        Me.tbEmailSubject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbEmailSubject.Enabled = False
        Me.tbEmailSubject.Location = New System.Drawing.Point(52, 57)
        Me.tbEmailSubject.Name = "tbEmailSubject"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbEmailSubject, "Subject")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbEmailSubject, "CaseEmail")
        Me.tbEmailSubject.Size = New System.Drawing.Size(1118, 20)
        Me.tbEmailSubject.TabIndex = 5
        '
        'tbEmailBody
        '
        Me.pnlEmailDetailsLeft.SetColumnSpan(Me.tbEmailBody, 2)
        Me.tbEmailBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbEmailBody.Enabled = False
        Me.tbEmailBody.Location = New System.Drawing.Point(3, 84)
        Me.tbEmailBody.Multiline = True
        Me.tbEmailBody.Name = "tbEmailBody"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbEmailBody, "BodyNonHTML")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbEmailBody, "CaseEmail")
        Me.tbEmailBody.Size = New System.Drawing.Size(1167, 220)
        Me.tbEmailBody.TabIndex = 6
        '
        'tbTo
        '
        Me.tbTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbTo.Enabled = False
        Me.tbTo.Location = New System.Drawing.Point(52, 30)
        Me.tbTo.Name = "tbTo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbTo, "ToAddresses_SemiDelimited")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbTo, "CaseEmail")
        Me.tbTo.Size = New System.Drawing.Size(1118, 20)
        Me.tbTo.TabIndex = 8
        '
        'pnlAttachments
        '
        Me.pnlEmailDetailsLeft.SetColumnSpan(Me.pnlAttachments, 2)
        Me.pnlAttachments.Controls.Add(Me.fgEmailDocs)
        Me.pnlAttachments.Controls.Add(Me.tsAttachments)
        Me.pnlAttachments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAttachments.Location = New System.Drawing.Point(3, 310)
        Me.pnlAttachments.Name = "pnlAttachments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlAttachments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlAttachments, Nothing)
        Me.pnlAttachments.Size = New System.Drawing.Size(1167, 146)
        Me.pnlAttachments.TabIndex = 9
        '
        'fgEmailDocs
        '
        Me.fgEmailDocs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgEmailDocs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgEmailDocs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgEmailDocs.BackColor = System.Drawing.Color.AliceBlue
        Me.fgEmailDocs.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgEmailDocs.ColumnInfo = resources.GetString("fgEmailDocs.ColumnInfo")
        Me.fgEmailDocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgEmailDocs.ExtendLastCol = True
        Me.fgEmailDocs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgEmailDocs.Location = New System.Drawing.Point(0, 25)
        Me.fgEmailDocs.Name = "fgEmailDocs"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgEmailDocs, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgEmailDocs, Nothing)
        Me.fgEmailDocs.Rows.Count = 1
        Me.fgEmailDocs.Rows.DefaultSize = 19
        Me.fgEmailDocs.Rows.MinSize = 20
        Me.fgEmailDocs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgEmailDocs.Size = New System.Drawing.Size(1167, 121)
        Me.fgEmailDocs.StyleInfo = resources.GetString("fgEmailDocs.StyleInfo")
        Me.fgEmailDocs.TabIndex = 19
        '
        'tsAttachments
        '
        Me.tsAttachments.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tsAttachments.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsAttachments.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator1, Me.btnViewEmailDoc})
        Me.tsAttachments.Location = New System.Drawing.Point(0, 0)
        Me.tsAttachments.Name = "tsAttachments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tsAttachments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tsAttachments, Nothing)
        Me.tsAttachments.Size = New System.Drawing.Size(1167, 25)
        Me.tsAttachments.TabIndex = 18
        Me.tsAttachments.Text = "tsPublications"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripLabel2.Text = "Attachments"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnViewEmailDoc
        '
        Me.btnViewEmailDoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.btnViewEmailDoc.Image = My.Resources.Resources.Window_Undock_32
        Me.btnViewEmailDoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnViewEmailDoc.Name = "btnViewEmailDoc"
        Me.btnViewEmailDoc.Size = New System.Drawing.Size(88, 22)
        Me.btnViewEmailDoc.Text = "View Image"
        Me.btnViewEmailDoc.ToolTipText = "View image in new window"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucCaseEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ugbCaseEmailDetail)
        Me.Name = "ucCaseEmail"
        Me.Size = New System.Drawing.Size(952, 483)
        CType(Me.ugbCaseEmailDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseEmailDetail.ResumeLayout(False)
        Me.pnlEmailDetailsLeft.ResumeLayout(False)
        Me.pnlEmailDetailsLeft.PerformLayout()
        Me.pnlAttachments.ResumeLayout(False)
        Me.pnlAttachments.PerformLayout()
        CType(Me.fgEmailDocs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsAttachments.ResumeLayout(False)
        Me.tsAttachments.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ugbCaseEmailDetail As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlEmailDetailsLeft As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents lblFromEmail As System.Windows.Forms.Label
    Friend WithEvents tbFromEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents tbEmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents tbEmailBody As System.Windows.Forms.TextBox
    Friend WithEvents tbTo As System.Windows.Forms.TextBox
    Friend WithEvents pnlAttachments As System.Windows.Forms.Panel
    Friend WithEvents fgEmailDocs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tsAttachments As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnViewEmailDoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner

End Class
