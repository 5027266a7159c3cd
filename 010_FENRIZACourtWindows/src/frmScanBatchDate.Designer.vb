<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanBatchDate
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
        Me.dtp = New System.Windows.Forms.DateTimePicker
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblFileDate = New System.Windows.Forms.Label
        Me.lblCourtType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.chkDuplex = New System.Windows.Forms.CheckBox
        Me.chkImprintImages = New System.Windows.Forms.CheckBox
        Me.dtpTime = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.pittDocketCode = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
        Me.pittScanBatchType = New FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtExpectedCount = New System.Windows.Forms.TextBox
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.ScanWUICheckBox = New System.Windows.Forms.CheckBox
        Me.gbTransfer = New System.Windows.Forms.GroupBox
        Me.rbBuffer = New System.Windows.Forms.RadioButton
        Me.rbNative = New System.Windows.Forms.RadioButton
        Me.PreviewScanCheckBox = New System.Windows.Forms.CheckBox
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.gbTransfer.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtp
        '
        Me.dtp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtp.Location = New System.Drawing.Point(80, 12)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(116, 20)
        Me.dtp.TabIndex = 1
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(163, 327)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 20
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(244, 327)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 21
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblFileDate
        '
        Me.lblFileDate.AutoSize = True
        Me.lblFileDate.Location = New System.Drawing.Point(12, 16)
        Me.lblFileDate.Name = "lblFileDate"
        Me.lblFileDate.Size = New System.Drawing.Size(49, 13)
        Me.lblFileDate.TabIndex = 0
        Me.lblFileDate.Text = "File Date"
        '
        'lblCourtType
        '
        Me.lblCourtType.AutoSize = True
        Me.lblCourtType.Location = New System.Drawing.Point(12, 47)
        Me.lblCourtType.Name = "lblCourtType"
        Me.lblCourtType.Size = New System.Drawing.Size(62, 13)
        Me.lblCourtType.TabIndex = 3
        Me.lblCourtType.Text = "Batch Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 243)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Comments"
        '
        'txtComments
        '
        Me.txtComments.Location = New System.Drawing.Point(71, 243)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.Size = New System.Drawing.Size(248, 70)
        Me.txtComments.TabIndex = 19
        '
        'chkDuplex
        '
        Me.chkDuplex.AutoSize = True
        Me.chkDuplex.Location = New System.Drawing.Point(225, 54)
        Me.chkDuplex.Name = "chkDuplex"
        Me.chkDuplex.Size = New System.Drawing.Size(87, 17)
        Me.chkDuplex.TabIndex = 8
        Me.chkDuplex.Text = "Scan Duplex"
        Me.chkDuplex.UseVisualStyleBackColor = True
        '
        'chkImprintImages
        '
        Me.chkImprintImages.AutoSize = True
        Me.chkImprintImages.Location = New System.Drawing.Point(225, 35)
        Me.chkImprintImages.Name = "chkImprintImages"
        Me.chkImprintImages.Size = New System.Drawing.Size(94, 17)
        Me.chkImprintImages.TabIndex = 7
        Me.chkImprintImages.Text = "Imprint Images"
        Me.chkImprintImages.UseVisualStyleBackColor = True
        Me.chkImprintImages.Visible = False
        '
        'dtpTime
        '
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTime.Location = New System.Drawing.Point(204, 12)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(116, 20)
        Me.dtpTime.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Docket Code"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Pages per Document"
        '
        'txtCount
        '
        Me.txtCount.Location = New System.Drawing.Point(124, 50)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.Size = New System.Drawing.Size(63, 20)
        Me.txtCount.TabIndex = 17
        '
        'pittDocketCode
        '
        Me.pittDocketCode.FilterLookupWindow = False
        Me.pittDocketCode.Location = New System.Drawing.Point(87, 21)
        Me.pittDocketCode.LookupFieldDefault = Nothing
        Me.pittDocketCode.Name = "pittDocketCode"
        Me.pittDocketCode.FENRIZADisplayClassObject = Nothing
        Me.pittDocketCode.FENRIZAFilter.Field = Nothing
        Me.pittDocketCode.FENRIZAFilter.Value = Nothing
        Me.pittDocketCode.FENRIZALookupValueField = ""
        Me.pittDocketCode.FENRIZASelectedObject = Nothing
        Me.pittDocketCode.FENRIZAValueFieldName = Nothing
        Me.pittDocketCode.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittDocketCode.Size = New System.Drawing.Size(100, 20)
        Me.pittDocketCode.TabIndex = 15
        Me.pittDocketCode.Value = ""
        '
        'pittScanBatchType
        '
        Me.pittScanBatchType.FilterLookupWindow = False
        Me.pittScanBatchType.Location = New System.Drawing.Point(80, 44)
        Me.pittScanBatchType.LookupFieldDefault = Nothing
        Me.pittScanBatchType.Name = "pittScanBatchType"
        Me.pittScanBatchType.FENRIZADisplayClassObject = Nothing
        Me.pittScanBatchType.FENRIZAFilter.Field = Nothing
        Me.pittScanBatchType.FENRIZAFilter.Value = Nothing
        Me.pittScanBatchType.FENRIZAForceUpperCase = True
        Me.pittScanBatchType.FENRIZALookupValueField = ""
        Me.pittScanBatchType.FENRIZASelectedObject = Nothing
        Me.pittScanBatchType.FENRIZAValueFieldName = Nothing
        Me.pittScanBatchType.ReadOnlyBackColor = System.Drawing.Color.LightGray
        Me.pittScanBatchType.Size = New System.Drawing.Size(116, 20)
        Me.pittScanBatchType.TabIndex = 4
        Me.pittScanBatchType.Value = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Expected Page Count"
        '
        'txtExpectedCount
        '
        Me.txtExpectedCount.Location = New System.Drawing.Point(131, 78)
        Me.txtExpectedCount.Name = "txtExpectedCount"
        Me.txtExpectedCount.Size = New System.Drawing.Size(65, 20)
        Me.txtExpectedCount.TabIndex = 6
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.Label2)
        Me.UltraGroupBox1.Controls.Add(Me.pittDocketCode)
        Me.UltraGroupBox1.Controls.Add(Me.Label3)
        Me.UltraGroupBox1.Controls.Add(Me.txtCount)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(9, 157)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(310, 80)
        Me.UltraGroupBox1.TabIndex = 13
        Me.UltraGroupBox1.Text = "Batch Defaults"
        '
        'ScanWUICheckBox
        '
        Me.ScanWUICheckBox.AutoSize = True
        Me.ScanWUICheckBox.Location = New System.Drawing.Point(225, 73)
        Me.ScanWUICheckBox.Name = "ScanWUICheckBox"
        Me.ScanWUICheckBox.Size = New System.Drawing.Size(81, 17)
        Me.ScanWUICheckBox.TabIndex = 9
        Me.ScanWUICheckBox.Text = "Scan w/ UI"
        Me.ScanWUICheckBox.UseVisualStyleBackColor = True
        '
        'gbTransfer
        '
        Me.gbTransfer.Controls.Add(Me.rbBuffer)
        Me.gbTransfer.Controls.Add(Me.rbNative)
        Me.gbTransfer.Location = New System.Drawing.Point(9, 107)
        Me.gbTransfer.Name = "gbTransfer"
        Me.gbTransfer.Size = New System.Drawing.Size(310, 47)
        Me.gbTransfer.TabIndex = 10
        Me.gbTransfer.TabStop = False
        Me.gbTransfer.Text = "Transfer Method"
        '
        'rbBuffer
        '
        Me.rbBuffer.AutoSize = True
        Me.rbBuffer.Location = New System.Drawing.Point(104, 20)
        Me.rbBuffer.Name = "rbBuffer"
        Me.rbBuffer.Size = New System.Drawing.Size(67, 17)
        Me.rbBuffer.TabIndex = 12
        Me.rbBuffer.TabStop = True
        Me.rbBuffer.Text = "BUFFER"
        Me.rbBuffer.UseVisualStyleBackColor = True
        '
        'rbNative
        '
        Me.rbNative.AutoSize = True
        Me.rbNative.Location = New System.Drawing.Point(14, 20)
        Me.rbNative.Name = "rbNative"
        Me.rbNative.Size = New System.Drawing.Size(64, 17)
        Me.rbNative.TabIndex = 11
        Me.rbNative.TabStop = True
        Me.rbNative.Text = "NATIVE"
        Me.rbNative.UseVisualStyleBackColor = True
        '
        'PreviewScanCheckBox
        '
        Me.PreviewScanCheckBox.AutoSize = True
        Me.PreviewScanCheckBox.Location = New System.Drawing.Point(225, 92)
        Me.PreviewScanCheckBox.Name = "PreviewScanCheckBox"
        Me.PreviewScanCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.PreviewScanCheckBox.TabIndex = 22
        Me.PreviewScanCheckBox.Text = "Preview Scan"
        Me.PreviewScanCheckBox.UseVisualStyleBackColor = True
        '
        'frmScanBatchDate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(331, 362)
        Me.Controls.Add(Me.PreviewScanCheckBox)
        Me.Controls.Add(Me.gbTransfer)
        Me.Controls.Add(Me.ScanWUICheckBox)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.txtExpectedCount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dtpTime)
        Me.Controls.Add(Me.chkImprintImages)
        Me.Controls.Add(Me.chkDuplex)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pittScanBatchType)
        Me.Controls.Add(Me.lblCourtType)
        Me.Controls.Add(Me.lblFileDate)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.dtp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmScanBatchDate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set File Date For Batch"
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        Me.gbTransfer.ResumeLayout(False)
        Me.gbTransfer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtp As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblFileDate As System.Windows.Forms.Label
    Friend WithEvents lblCourtType As System.Windows.Forms.Label
    Friend WithEvents pittScanBatchType As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents chkDuplex As System.Windows.Forms.CheckBox
    Friend WithEvents chkImprintImages As System.Windows.Forms.CheckBox
    Friend WithEvents dtpTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pittDocketCode As FENRIZA.Court.CourtControls.FENRIZAIndTranslatedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtExpectedCount As System.Windows.Forms.TextBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ScanWUICheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents gbTransfer As System.Windows.Forms.GroupBox
    Friend WithEvents rbBuffer As System.Windows.Forms.RadioButton
    Friend WithEvents rbNative As System.Windows.Forms.RadioButton
    Friend WithEvents PreviewScanCheckBox As System.Windows.Forms.CheckBox
End Class
