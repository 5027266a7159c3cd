<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlExport = New System.Windows.Forms.Panel()
        Me.lblRecordsProcessed = New System.Windows.Forms.Label()
        Me.lblProcessing = New System.Windows.Forms.Label()
        Me.ptdThruDateRange = New FENRIZA.GalsaLix.CourtDateBox()
        Me.ptdFromDateRange = New FENRIZA.GalsaLix.CourtDateBox()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDateRangeTo = New System.Windows.Forms.Label()
        Me.lblDateRange = New System.Windows.Forms.Label()
        Me.prgExportData = New System.Windows.Forms.ProgressBar()
        Me.cboExportType = New System.Windows.Forms.ComboBox()
        Me.lblExportType = New System.Windows.Forms.Label()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.pnlExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(310, 259)
        Me.btnExport.Name = "btnExport"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnExport, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnExport, "")
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 0
        Me.btnExport.Text = "&Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(391, 259)
        Me.btnClose.Name = "btnClose"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnClose, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnClose, "")
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'pnlExport
        '
        Me.pnlExport.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlExport.Controls.Add(Me.lblRecordsProcessed)
        Me.pnlExport.Controls.Add(Me.lblProcessing)
        Me.pnlExport.Controls.Add(Me.ptdThruDateRange)
        Me.pnlExport.Controls.Add(Me.ptdFromDateRange)
        Me.pnlExport.Controls.Add(Me.txtFilePath)
        Me.pnlExport.Controls.Add(Me.Label1)
        Me.pnlExport.Controls.Add(Me.lblDateRangeTo)
        Me.pnlExport.Controls.Add(Me.lblDateRange)
        Me.pnlExport.Controls.Add(Me.prgExportData)
        Me.pnlExport.Controls.Add(Me.cboExportType)
        Me.pnlExport.Controls.Add(Me.lblExportType)
        Me.pnlExport.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlExport.Location = New System.Drawing.Point(0, 0)
        Me.pnlExport.Name = "pnlExport"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlExport, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlExport, "")
        Me.pnlExport.Size = New System.Drawing.Size(494, 244)
        Me.pnlExport.TabIndex = 2
        '
        'lblRecordsProcessed
        '
        Me.lblRecordsProcessed.Location = New System.Drawing.Point(153, 208)
        Me.lblRecordsProcessed.Name = "lblRecordsProcessed"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblRecordsProcessed, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblRecordsProcessed, Nothing)
        Me.lblRecordsProcessed.Size = New System.Drawing.Size(245, 15)
        Me.lblRecordsProcessed.TabIndex = 15
        Me.lblRecordsProcessed.Text = "Records Processed"
        Me.lblRecordsProcessed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProcessing
        '
        Me.lblProcessing.AutoSize = True
        Me.lblProcessing.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessing.Location = New System.Drawing.Point(82, 146)
        Me.lblProcessing.Name = "lblProcessing"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblProcessing, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblProcessing, Nothing)
        Me.lblProcessing.Size = New System.Drawing.Size(95, 18)
        Me.lblProcessing.TabIndex = 13
        Me.lblProcessing.Text = "Processing..."
        '
        'ptdThruDateRange
        '
        Me.ptdThruDateRange.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdThruDateRange.Location = New System.Drawing.Point(217, 67)
        Me.ptdThruDateRange.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptdThruDateRange.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptdThruDateRange.MinDate = New Date(CType(0, Long))
        Me.ptdThruDateRange.Name = "ptdThruDateRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdThruDateRange, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdThruDateRange, "")
        Me.ptdThruDateRange.Size = New System.Drawing.Size(103, 20)
        Me.ptdThruDateRange.TabIndex = 7
        '
        'ptdFromDateRange
        '
        Me.ptdFromDateRange.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdFromDateRange.Location = New System.Drawing.Point(86, 67)
        Me.ptdFromDateRange.LookupKeyCode = System.Windows.Forms.Keys.F9
        Me.ptdFromDateRange.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.ptdFromDateRange.MinDate = New Date(CType(0, Long))
        Me.ptdFromDateRange.Name = "ptdFromDateRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ptdFromDateRange, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ptdFromDateRange, "")
        Me.ptdFromDateRange.Size = New System.Drawing.Size(103, 20)
        Me.ptdFromDateRange.TabIndex = 5
        '
        'txtFilePath
        '
        Me.txtFilePath.BackColor = System.Drawing.Color.White
        Me.txtFilePath.Location = New System.Drawing.Point(86, 97)
        Me.txtFilePath.Name = "txtFilePath"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtFilePath, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtFilePath, "")
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(380, 20)
        Me.txtFilePath.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 100)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, "")
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "File Path"
        '
        'lblDateRangeTo
        '
        Me.lblDateRangeTo.AutoSize = True
        Me.lblDateRangeTo.Location = New System.Drawing.Point(195, 73)
        Me.lblDateRangeTo.Name = "lblDateRangeTo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDateRangeTo, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDateRangeTo, "")
        Me.lblDateRangeTo.Size = New System.Drawing.Size(16, 13)
        Me.lblDateRangeTo.TabIndex = 6
        Me.lblDateRangeTo.Text = "to"
        '
        'lblDateRange
        '
        Me.lblDateRange.AutoSize = True
        Me.lblDateRange.Location = New System.Drawing.Point(14, 73)
        Me.lblDateRange.Name = "lblDateRange"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblDateRange, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblDateRange, "")
        Me.lblDateRange.Size = New System.Drawing.Size(65, 13)
        Me.lblDateRange.TabIndex = 4
        Me.lblDateRange.Text = "Date Range"
        '
        'prgExportData
        '
        Me.prgExportData.Location = New System.Drawing.Point(85, 179)
        Me.prgExportData.Name = "prgExportData"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.prgExportData, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.prgExportData, "")
        Me.prgExportData.Size = New System.Drawing.Size(380, 24)
        Me.prgExportData.TabIndex = 14
        '
        'cboExportType
        '
        Me.cboExportType.FormattingEnabled = True
        Me.cboExportType.Location = New System.Drawing.Point(85, 30)
        Me.cboExportType.Name = "cboExportType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboExportType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboExportType, "")
        Me.cboExportType.Size = New System.Drawing.Size(159, 21)
        Me.cboExportType.TabIndex = 1
        '
        'lblExportType
        '
        Me.lblExportType.AutoSize = True
        Me.lblExportType.Location = New System.Drawing.Point(18, 34)
        Me.lblExportType.Name = "lblExportType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblExportType, "")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblExportType, "")
        Me.lblExportType.Size = New System.Drawing.Size(64, 13)
        Me.lblExportType.TabIndex = 0
        Me.lblExportType.Text = "Export Type"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(494, 295)
        Me.Controls.Add(Me.pnlExport)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnExport)
        Me.Name = "frmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export"
        Me.pnlExport.ResumeLayout(False)
        Me.pnlExport.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlExport As System.Windows.Forms.Panel
    Friend WithEvents lblExportType As System.Windows.Forms.Label
    Friend WithEvents cboExportType As System.Windows.Forms.ComboBox
    Friend WithEvents prgExportData As System.Windows.Forms.ProgressBar
    Friend WithEvents lblDateRange As System.Windows.Forms.Label
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents lblDateRangeTo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents ptdThruDateRange As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents ptdFromDateRange As FENRIZA.DradaNo.FENRIZADateBox
    Friend WithEvents lblProcessing As System.Windows.Forms.Label
    Friend WithEvents lblRecordsProcessed As System.Windows.Forms.Label
End Class
