<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNote
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.grpNoteModifyInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.ptdNoteDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.lblModifiedDate = New System.Windows.Forms.Label()
        Me.lblModifiedBy = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCreateDate = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblCreatedBy = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpNoteDescription = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboNoteType = New System.Windows.Forms.ComboBox()
        CType(Me.grpNoteModifyInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNoteModifyInfo.SuspendLayout()
        CType(Me.grpNoteDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNoteDescription.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(3, 23)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(501, 315)
        Me.txtNote.TabIndex = 1
        Me.txtNote.Text = "This is a note of great import - do not take this lightly!"
        '
        'grpNoteModifyInfo
        '
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.AliceBlue
        Me.grpNoteModifyInfo.ContentAreaAppearance = Appearance1
        Me.grpNoteModifyInfo.Controls.Add(Me.ptdNoteDate)
        Me.grpNoteModifyInfo.Controls.Add(Me.lblModifiedDate)
        Me.grpNoteModifyInfo.Controls.Add(Me.lblModifiedBy)
        Me.grpNoteModifyInfo.Controls.Add(Me.Label4)
        Me.grpNoteModifyInfo.Controls.Add(Me.lblCreateDate)
        Me.grpNoteModifyInfo.Controls.Add(Me.Label5)
        Me.grpNoteModifyInfo.Controls.Add(Me.lblCreatedBy)
        Me.grpNoteModifyInfo.Controls.Add(Me.Label3)
        Me.grpNoteModifyInfo.Controls.Add(Me.Label1)
        Me.grpNoteModifyInfo.Controls.Add(Me.Label2)
        Me.grpNoteModifyInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Appearance2.Image = My.Resources.Resources.Calendar_New_16
        Me.grpNoteModifyInfo.HeaderAppearance = Appearance2
        Me.grpNoteModifyInfo.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.grpNoteModifyInfo.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.grpNoteModifyInfo.Location = New System.Drawing.Point(0, 341)
        Me.grpNoteModifyInfo.Name = "grpNoteModifyInfo"
        Me.grpNoteModifyInfo.Size = New System.Drawing.Size(507, 123)
        Me.grpNoteModifyInfo.TabIndex = 28
        Me.grpNoteModifyInfo.Text = "Create/Modify Information"
        Me.grpNoteModifyInfo.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'ptdNoteDate
        '
        Me.ptdNoteDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ptdNoteDate.BackColor = System.Drawing.Color.AliceBlue
        Me.ptdNoteDate.IsInFrmScanBatch = False
        Me.ptdNoteDate.Location = New System.Drawing.Point(391, 0)
        Me.ptdNoteDate.MaxDate = New Date(9997, 12, 31, 0, 0, 0, 0)
        Me.ptdNoteDate.MinDate = New Date(CType(0, Long))
        Me.ptdNoteDate.Name = "ptdNoteDate"
        Me.ptdNoteDate.Size = New System.Drawing.Size(110, 21)
        Me.ptdNoteDate.TabIndex = 41
        Me.ptdNoteDate.TabStop = False
        '
        'lblModifiedDate
        '
        Me.lblModifiedDate.AutoSize = True
        Me.lblModifiedDate.Location = New System.Drawing.Point(124, 103)
        Me.lblModifiedDate.Name = "lblModifiedDate"
        Me.lblModifiedDate.Size = New System.Drawing.Size(100, 13)
        Me.lblModifiedDate.TabIndex = 10
        Me.lblModifiedDate.Text = "8/5/2009 11:15 am"
        '
        'lblModifiedBy
        '
        Me.lblModifiedBy.AutoSize = True
        Me.lblModifiedBy.Location = New System.Drawing.Point(124, 81)
        Me.lblModifiedBy.Name = "lblModifiedBy"
        Me.lblModifiedBy.Size = New System.Drawing.Size(59, 13)
        Me.lblModifiedBy.TabIndex = 9
        Me.lblModifiedBy.Text = "Ted Knight"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(335, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Note Date:"
        '
        'lblCreateDate
        '
        Me.lblCreateDate.AutoSize = True
        Me.lblCreateDate.Location = New System.Drawing.Point(124, 54)
        Me.lblCreateDate.Name = "lblCreateDate"
        Me.lblCreateDate.Size = New System.Drawing.Size(100, 13)
        Me.lblCreateDate.TabIndex = 8
        Me.lblCreateDate.Text = "7/25/2009 3:45 pm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(15, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Modify Date:"
        '
        'lblCreatedBy
        '
        Me.lblCreatedBy.AutoSize = True
        Me.lblCreatedBy.Location = New System.Drawing.Point(124, 32)
        Me.lblCreatedBy.Name = "lblCreatedBy"
        Me.lblCreatedBy.Size = New System.Drawing.Size(59, 13)
        Me.lblCreatedBy.TabIndex = 6
        Me.lblCreatedBy.Text = "John Smith"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Create Date:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(15, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Modified By:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(15, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Created By:"
        '
        'grpNoteDescription
        '
        Appearance3.BackColor = System.Drawing.Color.AliceBlue
        Appearance3.BackColor2 = System.Drawing.Color.AliceBlue
        Me.grpNoteDescription.ContentAreaAppearance = Appearance3
        Me.grpNoteDescription.Controls.Add(Me.Label6)
        Me.grpNoteDescription.Controls.Add(Me.cboNoteType)
        Me.grpNoteDescription.Controls.Add(Me.txtNote)
        Me.grpNoteDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpNoteDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Appearance4.Image = My.Resources.Resources.Calendar_New_16
        Me.grpNoteDescription.HeaderAppearance = Appearance4
        Me.grpNoteDescription.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1
        Me.grpNoteDescription.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.grpNoteDescription.Location = New System.Drawing.Point(0, 0)
        Me.grpNoteDescription.Name = "grpNoteDescription"
        Me.grpNoteDescription.Size = New System.Drawing.Size(507, 341)
        Me.grpNoteDescription.TabIndex = 29
        Me.grpNoteDescription.Text = "Description"
        Me.grpNoteDescription.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(302, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Note Type:"
        '
        'cboNoteType
        '
        Me.cboNoteType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNoteType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNoteType.FormattingEnabled = True
        Me.cboNoteType.Location = New System.Drawing.Point(365, 1)
        Me.cboNoteType.Name = "cboNoteType"
        Me.cboNoteType.Size = New System.Drawing.Size(121, 21)
        Me.cboNoteType.TabIndex = 3
        '
        'ucNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpNoteDescription)
        Me.Controls.Add(Me.grpNoteModifyInfo)
        Me.Name = "ucNote"
        Me.Size = New System.Drawing.Size(507, 464)
        CType(Me.grpNoteModifyInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNoteModifyInfo.ResumeLayout(False)
        Me.grpNoteModifyInfo.PerformLayout()
        CType(Me.grpNoteDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNoteDescription.ResumeLayout(False)
        Me.grpNoteDescription.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Private WithEvents grpNoteModifyInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblModifiedDate As System.Windows.Forms.Label
    Friend WithEvents lblModifiedBy As System.Windows.Forms.Label
    Friend WithEvents lblCreateDate As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblCreatedBy As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents grpNoteDescription As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboNoteType As System.Windows.Forms.ComboBox
    Friend WithEvents ptdNoteDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
