<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSentenceStatus_Touch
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
        Me.btnSentenceStatusType = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCaseNumber = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnSentenceStatus = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnChargeCount = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSentenceStatusType
        '
        Me.btnSentenceStatusType.AllowMultiple = False
        Me.btnSentenceStatusType.BaseItem = Nothing
        Me.btnSentenceStatusType.Code = ""
        Me.btnSentenceStatusType.FieldName = "SentenceStatusType"
        Me.btnSentenceStatusType.Location = New System.Drawing.Point(453, 15)
        Me.btnSentenceStatusType.LookupGroup = "SentenceStatusType"
        Me.btnSentenceStatusType.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.SingleButton
        Me.btnSentenceStatusType.Name = "btnSentenceStatusType"
        Me.btnSentenceStatusType.SelectedItem = Nothing
        Me.btnSentenceStatusType.Size = New System.Drawing.Size(187, 86)
        Me.btnSentenceStatusType.TabIndex = 0
        Me.btnSentenceStatusType.Title = "Type"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnCaseNumber)
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(12, 15)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(187, 86)
        Me.Panel1.TabIndex = 1
        '
        'btnCaseNumber
        '
        Me.btnCaseNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCaseNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCaseNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnCaseNumber.ForeColor = System.Drawing.Color.Black
        Me.btnCaseNumber.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCaseNumber.Location = New System.Drawing.Point(6, 23)
        Me.btnCaseNumber.Name = "btnCaseNumber"
        Me.btnCaseNumber.Size = New System.Drawing.Size(173, 54)
        Me.btnCaseNumber.TabIndex = 225
        Me.btnCaseNumber.Tag = "False"
        Me.btnCaseNumber.Text = "CODE"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(1, 1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(94, 16)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Case Number"
        '
        'btnSentenceStatus
        '
        Me.btnSentenceStatus.AllowMultiple = False
        Me.btnSentenceStatus.BaseItem = Nothing
        Me.btnSentenceStatus.Code = ""
        Me.btnSentenceStatus.FieldName = "SentenceStatus"
        Me.btnSentenceStatus.Location = New System.Drawing.Point(648, 15)
        Me.btnSentenceStatus.LookupGroup = "SentenceStatus"
        Me.btnSentenceStatus.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.SingleButton
        Me.btnSentenceStatus.Name = "btnSentenceStatus"
        Me.btnSentenceStatus.SelectedItem = Nothing
        Me.btnSentenceStatus.Size = New System.Drawing.Size(187, 86)
        Me.btnSentenceStatus.TabIndex = 2
        Me.btnSentenceStatus.Title = "Status"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnChargeCount)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(207, 15)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(187, 86)
        Me.Panel2.TabIndex = 3
        '
        'btnChargeCount
        '
        Me.btnChargeCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChargeCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnChargeCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnChargeCount.ForeColor = System.Drawing.Color.Black
        Me.btnChargeCount.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnChargeCount.Location = New System.Drawing.Point(6, 23)
        Me.btnChargeCount.Name = "btnChargeCount"
        Me.btnChargeCount.Size = New System.Drawing.Size(173, 54)
        Me.btnChargeCount.TabIndex = 225
        Me.btnChargeCount.Tag = "False"
        Me.btnChargeCount.Text = "CODE"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(1, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Count"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(423, 15)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 86)
        Me.Panel3.TabIndex = 4
        '
        'ucSentenceStatus_Touch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnSentenceStatus)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSentenceStatusType)
        Me.Name = "ucSentenceStatus_Touch"
        Me.Size = New System.Drawing.Size(846, 116)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSentenceStatusType As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Private WithEvents btnCaseNumber As Court.CourtControls.Touch.GlassButton
    Friend WithEvents btnSentenceStatus As FENRIZA.Court.CourtControls.LookupPanel_Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents btnChargeCount As Court.CourtControls.Touch.GlassButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel

End Class
