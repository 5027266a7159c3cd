<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendEmail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendEmail))
        pnlEmailDetailsLeft = New System.Windows.Forms.TableLayoutPanel
        lblCc = New System.Windows.Forms.Label
        lblTo = New System.Windows.Forms.Label
        tbTo = New System.Windows.Forms.TextBox
        lblSubject = New System.Windows.Forms.Label
        tbEmailSubject = New System.Windows.Forms.TextBox
        HTMLEdit = New Microsoft.ConsultingServices.HtmlEditor.HtmlEditorControl
        tbCc = New System.Windows.Forms.TextBox
        lblAttachments = New System.Windows.Forms.Label
        btnSendEmail = New System.Windows.Forms.Button
        btnAttach = New System.Windows.Forms.Button
        lblAttachList = New System.Windows.Forms.Label
        pnlEmailDetailsLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlEmailDetailsLeft
        '
        pnlEmailDetailsLeft.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        pnlEmailDetailsLeft.BackColor = System.Drawing.Color.AliceBlue
        pnlEmailDetailsLeft.ColumnCount = 3
        pnlEmailDetailsLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        pnlEmailDetailsLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        pnlEmailDetailsLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        pnlEmailDetailsLeft.Controls.Add(lblCc, 1, 1)
        pnlEmailDetailsLeft.Controls.Add(lblTo, 1, 0)
        pnlEmailDetailsLeft.Controls.Add(tbTo, 2, 0)
        pnlEmailDetailsLeft.Controls.Add(lblSubject, 1, 2)
        pnlEmailDetailsLeft.Controls.Add(tbEmailSubject, 2, 2)
        pnlEmailDetailsLeft.Controls.Add(HTMLEdit, 0, 4)
        pnlEmailDetailsLeft.Controls.Add(tbCc, 2, 1)
        pnlEmailDetailsLeft.Controls.Add(lblAttachments, 1, 3)
        pnlEmailDetailsLeft.Controls.Add(btnSendEmail, 0, 0)
        pnlEmailDetailsLeft.Controls.Add(btnAttach, 0, 3)
        pnlEmailDetailsLeft.Controls.Add(lblAttachList, 2, 3)
        pnlEmailDetailsLeft.Dock = System.Windows.Forms.DockStyle.Fill
        pnlEmailDetailsLeft.Location = New System.Drawing.Point(0, 0)
        pnlEmailDetailsLeft.Name = "pnlEmailDetailsLeft"
        pnlEmailDetailsLeft.RowCount = 5
        pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        pnlEmailDetailsLeft.Size = New System.Drawing.Size(681, 446)
        pnlEmailDetailsLeft.TabIndex = 10
        '
        'lblCc
        '
        lblCc.AutoSize = True
        lblCc.Dock = System.Windows.Forms.DockStyle.Right
        lblCc.Location = New System.Drawing.Point(83, 34)
        lblCc.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        lblCc.Name = "lblCc"
        lblCc.Size = New System.Drawing.Size(20, 13)
        lblCc.TabIndex = 7
        lblCc.Text = "Cc"
        lblCc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTo
        '
        lblTo.AutoSize = True
        lblTo.Dock = System.Windows.Forms.DockStyle.Right
        lblTo.Location = New System.Drawing.Point(83, 7)
        lblTo.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        lblTo.Name = "lblTo"
        lblTo.Size = New System.Drawing.Size(20, 13)
        lblTo.TabIndex = 0
        lblTo.Text = "To"
        lblTo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbTo
        '
        tbTo.Dock = System.Windows.Forms.DockStyle.Fill
        tbTo.Location = New System.Drawing.Point(109, 3)
        tbTo.Name = "tbTo"
        tbTo.Size = New System.Drawing.Size(569, 20)
        tbTo.TabIndex = 1
        '
        'lblSubject
        '
        lblSubject.AutoSize = True
        lblSubject.Dock = System.Windows.Forms.DockStyle.Right
        lblSubject.Location = New System.Drawing.Point(60, 61)
        lblSubject.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        lblSubject.Name = "lblSubject"
        lblSubject.Size = New System.Drawing.Size(43, 13)
        lblSubject.TabIndex = 4
        lblSubject.Text = "Subject"
        lblSubject.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tbEmailSubject
        '
        tbEmailSubject.Dock = System.Windows.Forms.DockStyle.Fill
        tbEmailSubject.Location = New System.Drawing.Point(109, 57)
        tbEmailSubject.Name = "tbEmailSubject"
        tbEmailSubject.Size = New System.Drawing.Size(569, 20)
        tbEmailSubject.TabIndex = 3
        '
        'HTMLEdit
        '
        HTMLEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        pnlEmailDetailsLeft.SetColumnSpan(HTMLEdit, 3)
        HTMLEdit.Dock = System.Windows.Forms.DockStyle.Fill
        HTMLEdit.InnerText = Nothing
        HTMLEdit.Location = New System.Drawing.Point(3, 113)
        HTMLEdit.Name = "HTMLEdit"
        HTMLEdit.Size = New System.Drawing.Size(675, 332)
        HTMLEdit.TabIndex = 4
        '
        'tbCc
        '
        tbCc.Dock = System.Windows.Forms.DockStyle.Fill
        tbCc.Location = New System.Drawing.Point(109, 30)
        tbCc.Name = "tbCc"
        tbCc.Size = New System.Drawing.Size(569, 20)
        tbCc.TabIndex = 2
        '
        'lblAttachments
        '
        lblAttachments.AutoSize = True
        lblAttachments.Dock = System.Windows.Forms.DockStyle.Right
        lblAttachments.Location = New System.Drawing.Point(53, 88)
        lblAttachments.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        lblAttachments.Name = "lblAttachments"
        lblAttachments.Size = New System.Drawing.Size(50, 15)
        lblAttachments.TabIndex = 10
        lblAttachments.Text = "Attached"
        '
        'btnSendEmail
        '
        btnSendEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        btnSendEmail.Dock = System.Windows.Forms.DockStyle.Fill
        btnSendEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnSendEmail.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Email_4_Check
        btnSendEmail.Location = New System.Drawing.Point(3, 3)
        btnSendEmail.Name = "btnSendEmail"
        pnlEmailDetailsLeft.SetRowSpan(btnSendEmail, 3)
        btnSendEmail.Size = New System.Drawing.Size(44, 75)
        btnSendEmail.TabIndex = 11
        btnSendEmail.Text = "Send"
        btnSendEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        btnSendEmail.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        btnSendEmail.UseVisualStyleBackColor = True
        '
        'btnAttach
        '
        btnAttach.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btnAttach.Image = Global.FENRIZA.Court.Windows.My.Resources.Resources.Push_Pin_and_Note16
        btnAttach.Location = New System.Drawing.Point(3, 84)
        btnAttach.Name = "btnAttach"
        btnAttach.Size = New System.Drawing.Size(44, 23)
        btnAttach.TabIndex = 12
        btnAttach.UseVisualStyleBackColor = True
        '
        'lblAttachList
        '
        lblAttachList.AutoSize = True
        lblAttachList.Dock = System.Windows.Forms.DockStyle.Fill
        lblAttachList.Location = New System.Drawing.Point(109, 81)
        lblAttachList.Name = "lblAttachList"
        lblAttachList.Size = New System.Drawing.Size(569, 29)
        lblAttachList.TabIndex = 13
        lblAttachList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmSendEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(681, 446)
        Me.Controls.Add(Me.pnlEmailDetailsLeft)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(697, 485)
        Me.Name = "frmSendEmail"
        Me.Text = "Benchmark Email"
        pnlEmailDetailsLeft.ResumeLayout(False)
        pnlEmailDetailsLeft.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlEmailDetailsLeft As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCc As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents tbTo As System.Windows.Forms.TextBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents tbEmailSubject As System.Windows.Forms.TextBox
    Friend WithEvents HTMLEdit As Microsoft.ConsultingServices.HtmlEditor.HtmlEditorControl
    Friend WithEvents tbCc As System.Windows.Forms.TextBox
    Friend WithEvents lblAttachments As System.Windows.Forms.Label
    Friend WithEvents btnSendEmail As System.Windows.Forms.Button
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents lblAttachList As System.Windows.Forms.Label

End Class
