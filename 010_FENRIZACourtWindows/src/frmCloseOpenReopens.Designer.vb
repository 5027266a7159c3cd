Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCloseOpenReopens
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Me.components = New System.ComponentModel.Container()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblDispositionCode = New System.Windows.Forms.Label()
        Me.lblDispositionJudge = New System.Windows.Forms.Label()
        Me.lblDispositionDate = New System.Windows.Forms.Label()
        Me.dtmDispositionDate = New System.Windows.Forms.DateTimePicker()
        Me.dtmReopenCloseDate = New System.Windows.Forms.DateTimePicker()
        Me.lblReopenCloseDate = New System.Windows.Forms.Label()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.luDisposition = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.cboDispositionJudge = New System.Windows.Forms.ComboBox()
        Me.chkOverWrite = New System.Windows.Forms.CheckBox()
        Me.chkOverwriteComment = New System.Windows.Forms.CheckBox()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnOK)
        Me.pnlButtons.Controls.Add(Me.btnCancel)
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtons.Location = New System.Drawing.Point(0, 174)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(387, 35)
        Me.pnlButtons.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(225, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(306, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblDispositionCode
        '
        Me.lblDispositionCode.AutoSize = True
        Me.lblDispositionCode.Location = New System.Drawing.Point(45, 15)
        Me.lblDispositionCode.Name = "lblDispositionCode"
        Me.lblDispositionCode.Size = New System.Drawing.Size(58, 13)
        Me.lblDispositionCode.TabIndex = 13
        Me.lblDispositionCode.Text = "Disposition"
        '
        'lblDispositionJudge
        '
        Me.lblDispositionJudge.AutoSize = True
        Me.lblDispositionJudge.Location = New System.Drawing.Point(15, 42)
        Me.lblDispositionJudge.Name = "lblDispositionJudge"
        Me.lblDispositionJudge.Size = New System.Drawing.Size(90, 13)
        Me.lblDispositionJudge.TabIndex = 15
        Me.lblDispositionJudge.Text = "Disposition Judge"
        '
        'lblDispositionDate
        '
        Me.lblDispositionDate.AutoSize = True
        Me.lblDispositionDate.Location = New System.Drawing.Point(19, 72)
        Me.lblDispositionDate.Name = "lblDispositionDate"
        Me.lblDispositionDate.Size = New System.Drawing.Size(84, 13)
        Me.lblDispositionDate.TabIndex = 16
        Me.lblDispositionDate.Text = "Disposition Date"
        '
        'dtmDispositionDate
        '
        Me.dtmDispositionDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtmDispositionDate.Location = New System.Drawing.Point(111, 66)
        Me.dtmDispositionDate.Name = "dtmDispositionDate"
        Me.dtmDispositionDate.Size = New System.Drawing.Size(115, 20)
        Me.dtmDispositionDate.TabIndex = 17
        '
        'dtmReopenCloseDate
        '
        Me.dtmReopenCloseDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtmReopenCloseDate.Location = New System.Drawing.Point(111, 92)
        Me.dtmReopenCloseDate.Name = "dtmReopenCloseDate"
        Me.dtmReopenCloseDate.Size = New System.Drawing.Size(115, 20)
        Me.dtmReopenCloseDate.TabIndex = 19
        '
        'lblReopenCloseDate
        '
        Me.lblReopenCloseDate.AutoSize = True
        Me.lblReopenCloseDate.Location = New System.Drawing.Point(3, 98)
        Me.lblReopenCloseDate.Name = "lblReopenCloseDate"
        Me.lblReopenCloseDate.Size = New System.Drawing.Size(100, 13)
        Me.lblReopenCloseDate.TabIndex = 18
        Me.lblReopenCloseDate.Text = "Reopen Close Date"
        '
        'lblComments
        '
        Me.lblComments.AutoSize = True
        Me.lblComments.Location = New System.Drawing.Point(49, 121)
        Me.lblComments.Name = "lblComments"
        Me.lblComments.Size = New System.Drawing.Size(56, 13)
        Me.lblComments.TabIndex = 20
        Me.lblComments.Text = "Comments"
        '
        'txtComments
        '
        Me.txtComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComments.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComments.Location = New System.Drawing.Point(111, 118)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(270, 50)
        Me.txtComments.TabIndex = 21
        '
        'luDisposition
        '
        Me.luDisposition.AllowedLookupCodes = ""
        Me.luDisposition.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.CodeAndDescription
        Me.luDisposition.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.SelectableOnly
        Me.luDisposition.FormattingEnabled = True
        Me.luDisposition.InGrid = False
        Me.luDisposition.Location = New System.Drawing.Point(111, 12)
        Me.luDisposition.LookupGroup = ""
        Me.luDisposition.MaxWidth = 265
        Me.luDisposition.Name = "luDisposition"
        Me.luDisposition.ReadOnly = False
        Me.luDisposition.SelectedItem = Nothing
        Me.luDisposition.SelectedValue = ""
        Me.luDisposition.Size = New System.Drawing.Size(265, 21)
        Me.luDisposition.TabAfterSelection = False
        Me.luDisposition.TabIndex = 12
        '
        'cboDispositionJudge
        '
        Me.cboDispositionJudge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDispositionJudge.FormattingEnabled = True
        Me.cboDispositionJudge.Location = New System.Drawing.Point(111, 39)
        Me.cboDispositionJudge.Name = "cboDispositionJudge"
        Me.cboDispositionJudge.Size = New System.Drawing.Size(265, 21)
        Me.cboDispositionJudge.TabIndex = 22
        '
        'chkOverWrite
        '
        Me.chkOverWrite.AutoSize = True
        Me.chkOverWrite.Location = New System.Drawing.Point(237, 68)
        Me.chkOverWrite.Name = "chkOverWrite"
        Me.chkOverWrite.Size = New System.Drawing.Size(146, 17)
        Me.chkOverWrite.TabIndex = 24
        Me.chkOverWrite.Text = "Overwrite Dipsosition Info"
        Me.chkOverWrite.UseVisualStyleBackColor = True
        '
        'chkOverwriteComment
        '
        Me.chkOverwriteComment.AutoSize = True
        Me.chkOverwriteComment.Location = New System.Drawing.Point(237, 94)
        Me.chkOverwriteComment.Name = "chkOverwriteComment"
        Me.chkOverwriteComment.Size = New System.Drawing.Size(118, 17)
        Me.chkOverwriteComment.TabIndex = 25
        Me.chkOverwriteComment.Text = "Overwrite Comment"
        Me.chkOverwriteComment.UseVisualStyleBackColor = True
        '
        'frmCloseOpenReopens
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(387, 209)
        Me.Controls.Add(Me.chkOverwriteComment)
        Me.Controls.Add(Me.chkOverWrite)
        Me.Controls.Add(Me.cboDispositionJudge)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.lblComments)
        Me.Controls.Add(Me.dtmReopenCloseDate)
        Me.Controls.Add(Me.lblReopenCloseDate)
        Me.Controls.Add(Me.dtmDispositionDate)
        Me.Controls.Add(Me.lblDispositionDate)
        Me.Controls.Add(Me.lblDispositionJudge)
        Me.Controls.Add(Me.lblDispositionCode)
        Me.Controls.Add(Me.luDisposition)
        Me.Controls.Add(Me.pnlButtons)
        Me.Name = "frmCloseOpenReopens"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Close Open Reopens"
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents luDisposition As LookupComboBox
    Friend WithEvents lblDispositionCode As System.Windows.Forms.Label
    Friend WithEvents lblDispositionJudge As System.Windows.Forms.Label
    Friend WithEvents lblDispositionDate As System.Windows.Forms.Label
    Friend WithEvents dtmDispositionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtmReopenCloseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblReopenCloseDate As System.Windows.Forms.Label
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents cboDispositionJudge As System.Windows.Forms.ComboBox
    Friend WithEvents chkOverWrite As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverwriteComment As System.Windows.Forms.CheckBox
End Class
