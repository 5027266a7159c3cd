<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(false)> _
Partial Class ucRearrestDetail
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeControl()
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
        Me.pnlControlBase = New System.Windows.Forms.Panel()
        Me.pnlRearrest = New System.Windows.Forms.Panel()
        Me.pttAgency = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.luRearrestReason = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRearrestOBTSNumber = New System.Windows.Forms.TextBox()
        Me.txtRearrestCaseNumber = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboArrestedParty = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pdbRearrestDate = New FENRIZA.GalsaLix.CourtDateBox()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlControlBase.SuspendLayout()
        Me.pnlRearrest.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControlBase
        '
        Me.pnlControlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlControlBase.Controls.Add(Me.pnlRearrest)
        Me.pnlControlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlControlBase.Name = "pnlControlBase"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlControlBase, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlControlBase, Nothing)
        Me.pnlControlBase.Size = New System.Drawing.Size(585, 246)
        Me.pnlControlBase.TabIndex = 0
        '
        'pnlRearrest
        '
        Me.pnlRearrest.Controls.Add(Me.TextBox1)
        Me.pnlRearrest.Controls.Add(Me.Label1)
        Me.pnlRearrest.Controls.Add(Me.pttAgency)
        Me.pnlRearrest.Controls.Add(Me.luRearrestReason)
        Me.pnlRearrest.Controls.Add(Me.Label9)
        Me.pnlRearrest.Controls.Add(Me.txtRearrestOBTSNumber)
        Me.pnlRearrest.Controls.Add(Me.txtRearrestCaseNumber)
        Me.pnlRearrest.Controls.Add(Me.Label8)
        Me.pnlRearrest.Controls.Add(Me.Label6)
        Me.pnlRearrest.Controls.Add(Me.Label7)
        Me.pnlRearrest.Controls.Add(Me.Label5)
        Me.pnlRearrest.Controls.Add(Me.cboArrestedParty)
        Me.pnlRearrest.Controls.Add(Me.Label4)
        Me.pnlRearrest.Controls.Add(Me.Label3)
        Me.pnlRearrest.Controls.Add(Me.pdbRearrestDate)
        Me.pnlRearrest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRearrest.Location = New System.Drawing.Point(0, 0)
        Me.pnlRearrest.Name = "pnlRearrest"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlRearrest, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlRearrest, Nothing)
        Me.pnlRearrest.Size = New System.Drawing.Size(585, 246)
        Me.pnlRearrest.TabIndex = 10
        '
        'pttAgency
        '
        Me.pttAgency.DisplayClassObject = Nothing
        Me.pttAgency.Location = New System.Drawing.Point(179, 90)
        Me.pttAgency.Name = "pttAgency"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pttAgency, "RearrestAgencyID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pttAgency, "Rearrest")
        Me.pttAgency.FENRIZADisplayClass = "G.PartyAgencies"
        Me.pttAgency.FENRIZADisplayMember = "PartyCode"
        Me.pttAgency.FENRIZAFilter.Field = Nothing
        Me.pttAgency.FENRIZAFilter.Value = Nothing
        Me.pttAgency.FENRIZAValueMember = "PartyID"
        Me.pttAgency.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.pttAgency.Size = New System.Drawing.Size(252, 20)
        Me.pttAgency.TabIndex = 3
        Me.pttAgency.Value = ""
        '
        'luRearrestReason
        '
        Me.luRearrestReason.AllowedLookupCodes = ""
        Me.luRearrestReason.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Code
        Me.luRearrestReason.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.Show_Effective
        Me.luRearrestReason.FormattingEnabled = True
        Me.luRearrestReason.InGrid = False
        Me.luRearrestReason.Location = New System.Drawing.Point(179, 197)
        Me.luRearrestReason.LookupGroup = "RearrestReason"
        Me.luRearrestReason.MaxWidth = 252
        Me.luRearrestReason.Name = "luRearrestReason"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.luRearrestReason, "RearrestReasonCode")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.luRearrestReason, "Rearrest")
        Me.luRearrestReason.ReadOnly = False
        Me.luRearrestReason.SelectedItem = Nothing
        Me.luRearrestReason.SelectedValue = ""
        Me.luRearrestReason.Size = New System.Drawing.Size(252, 21)
        Me.luRearrestReason.TabAfterSelection = False
        Me.luRearrestReason.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(112, 200)
        Me.Label9.Name = "Label9"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label9, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label9, Nothing)
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Reason:"
        '
        'txtRearrestOBTSNumber
        '
        Me.txtRearrestOBTSNumber.Location = New System.Drawing.Point(179, 145)
        Me.txtRearrestOBTSNumber.Name = "txtRearrestOBTSNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtRearrestOBTSNumber, "RearrestOBTSNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtRearrestOBTSNumber, "Rearrest")
        Me.txtRearrestOBTSNumber.Size = New System.Drawing.Size(252, 20)
        Me.txtRearrestOBTSNumber.TabIndex = 5
        '
        'txtRearrestCaseNumber
        '
        Me.txtRearrestCaseNumber.Location = New System.Drawing.Point(179, 118)
        Me.txtRearrestCaseNumber.Name = "txtRearrestCaseNumber"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtRearrestCaseNumber, "RearrestCaseNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtRearrestCaseNumber, "Rearrest")
        Me.txtRearrestCaseNumber.Size = New System.Drawing.Size(252, 20)
        Me.txtRearrestCaseNumber.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(113, 148)
        Me.Label8.Name = "Label8"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label8, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label8, Nothing)
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "OBTS#:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(114, 93)
        Me.Label6.Name = "Label6"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label6, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label6, Nothing)
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Agency:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(118, 121)
        Me.Label7.Name = "Label7"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label7, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label7, Nothing)
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Case#:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(126, 65)
        Me.Label5.Name = "Label5"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label5, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label5, Nothing)
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Party:"
        '
        'cboArrestedParty
        '
        Me.cboArrestedParty.FormattingEnabled = True
        Me.cboArrestedParty.Location = New System.Drawing.Point(179, 62)
        Me.cboArrestedParty.Name = "cboArrestedParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboArrestedParty, "RearrestPartyNameID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboArrestedParty, "Rearrest")
        Me.cboArrestedParty.Size = New System.Drawing.Size(252, 21)
        Me.cboArrestedParty.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(76, 12)
        Me.Label4.Name = "Label4"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label4, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label4, Nothing)
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Rearrest Info"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(126, 39)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Date:"
        '
        'pdbRearrestDate
        '
        Me.pdbRearrestDate.BackColor = System.Drawing.Color.AliceBlue
        Me.pdbRearrestDate.IsInFrmScanBatch = False
        Me.pdbRearrestDate.Location = New System.Drawing.Point(179, 36)
        Me.pdbRearrestDate.MaxDate = New Date(9997, 12, 31, 23, 59, 59, 999)
        Me.pdbRearrestDate.MinDate = New Date(CType(0, Long))
        Me.pdbRearrestDate.Name = "pdbRearrestDate"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pdbRearrestDate, "RearrestDate")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pdbRearrestDate, "Rearrest")
        Me.pdbRearrestDate.Size = New System.Drawing.Size(88, 20)
        Me.pdbRearrestDate.TabIndex = 1
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(179, 171)
        Me.TextBox1.Name = "TextBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.TextBox1, "RearrestBookingNumber")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.TextBox1, "Rearrest")
        Me.TextBox1.Size = New System.Drawing.Size(252, 20)
        Me.TextBox1.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(113, 174)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Booking#:"
        '
        'ucRearrestDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.Controls.Add(Me.pnlControlBase)
        Me.Name = "ucRearrestDetail"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(587, 248)
        Me.pnlControlBase.ResumeLayout(False)
        Me.pnlRearrest.ResumeLayout(False)
        Me.pnlRearrest.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlControlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlRearrest As System.Windows.Forms.Panel
    Friend WithEvents luRearrestReason As FENRIZA.Court.CourtControls.LookupComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRearrestOBTSNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtRearrestCaseNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents cboArrestedParty As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pdbRearrestDate As FENRIZA.GalsaLix.CourtDateBox
    Friend WithEvents pttAgency As FENRIZA.GalsaLix.CourtTranslatedTextBox

End Class
