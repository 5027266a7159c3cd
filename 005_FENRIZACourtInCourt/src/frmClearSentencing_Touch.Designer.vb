<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClearSentencing_Touch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClearSentencing_Touch))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.btnOK = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnCancel = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAmend = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnReinstate = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.btnRevoke = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.pnlButtons = New System.Windows.Forms.Panel()
        Me.pnlBase.SuspendLayout()
        Me.pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlButtons)
        Me.pnlBase.Controls.Add(Me.btnOK)
        Me.pnlBase.Controls.Add(Me.btnCancel)
        Me.pnlBase.Controls.Add(Me.Label3)
        Me.pnlBase.Controls.Add(Me.Label2)
        Me.pnlBase.Controls.Add(Me.Label1)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(615, 282)
        Me.pnlBase.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoEllipsis = True
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnOK.ComboItem = Nothing
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.GlowColor = System.Drawing.Color.White
        Me.btnOK.ICP = False
        Me.btnOK.ICPComboCollectionName = ""
        Me.btnOK.ICPSelectionTitle = ""
        Me.btnOK.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Begin
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnOK.Location = New System.Drawing.Point(403, 237)
        Me.btnOK.Lookup = Nothing
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Selected_Silent = False
        Me.btnOK.Size = New System.Drawing.Size(97, 33)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Tag = ""
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.AutoEllipsis = True
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCancel.ComboItem = Nothing
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.GlowColor = System.Drawing.Color.White
        Me.btnCancel.ICP = False
        Me.btnCancel.ICPComboCollectionName = ""
        Me.btnCancel.ICPSelectionTitle = ""
        Me.btnCancel.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Begin
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCancel.Location = New System.Drawing.Point(506, 237)
        Me.btnCancel.Lookup = Nothing
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Selected_Silent = False
        Me.btnCancel.Size = New System.Drawing.Size(97, 33)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Tag = ""
        Me.btnCancel.Text = "CANCEL"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(244, 197)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(348, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "( Leaves all sentence conditions and allows changes )"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(244, 124)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(348, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "( Leaves all sentence conditions and allows changes )"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(244, 51)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "( Clears all sentence conditions )"
        '
        'btnAmend
        '
        Me.btnAmend.AutoEllipsis = True
        Me.btnAmend.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnAmend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAmend.ComboItem = Nothing
        Me.btnAmend.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAmend.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnAmend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAmend.ForeColor = System.Drawing.Color.Black
        Me.btnAmend.GlowColor = System.Drawing.Color.White
        Me.btnAmend.ICP = False
        Me.btnAmend.ICPComboCollectionName = ""
        Me.btnAmend.ICPSelectionTitle = ""
        Me.btnAmend.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Begin
        Me.btnAmend.Image = CType(resources.GetObject("btnAmend.Image"), System.Drawing.Image)
        Me.btnAmend.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAmend.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnAmend.Location = New System.Drawing.Point(13, 155)
        Me.btnAmend.Lookup = Nothing
        Me.btnAmend.Name = "btnAmend"
        Me.btnAmend.Selected_Silent = False
        Me.btnAmend.Size = New System.Drawing.Size(175, 33)
        Me.btnAmend.TabIndex = 4
        Me.btnAmend.Tag = "AMENDED"
        Me.btnAmend.Text = "AMEND"
        '
        'btnReinstate
        '
        Me.btnReinstate.AutoEllipsis = True
        Me.btnReinstate.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnReinstate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnReinstate.ComboItem = Nothing
        Me.btnReinstate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReinstate.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnReinstate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReinstate.ForeColor = System.Drawing.Color.Black
        Me.btnReinstate.GlowColor = System.Drawing.Color.White
        Me.btnReinstate.ICP = False
        Me.btnReinstate.ICPComboCollectionName = ""
        Me.btnReinstate.ICPSelectionTitle = ""
        Me.btnReinstate.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Begin
        Me.btnReinstate.Image = CType(resources.GetObject("btnReinstate.Image"), System.Drawing.Image)
        Me.btnReinstate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReinstate.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnReinstate.Location = New System.Drawing.Point(13, 82)
        Me.btnReinstate.Lookup = Nothing
        Me.btnReinstate.Name = "btnReinstate"
        Me.btnReinstate.Selected_Silent = False
        Me.btnReinstate.Size = New System.Drawing.Size(175, 33)
        Me.btnReinstate.TabIndex = 3
        Me.btnReinstate.Tag = "REINSTATED"
        Me.btnReinstate.Text = "REINSTATEMENT"
        '
        'btnRevoke
        '
        Me.btnRevoke.AutoEllipsis = True
        Me.btnRevoke.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRevoke.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRevoke.ComboItem = Nothing
        Me.btnRevoke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRevoke.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnRevoke.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRevoke.ForeColor = System.Drawing.Color.Black
        Me.btnRevoke.GlowColor = System.Drawing.Color.White
        Me.btnRevoke.ICP = False
        Me.btnRevoke.ICPComboCollectionName = ""
        Me.btnRevoke.ICPSelectionTitle = ""
        Me.btnRevoke.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.Begin
        Me.btnRevoke.Image = CType(resources.GetObject("btnRevoke.Image"), System.Drawing.Image)
        Me.btnRevoke.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRevoke.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRevoke.Location = New System.Drawing.Point(13, 9)
        Me.btnRevoke.Lookup = Nothing
        Me.btnRevoke.Name = "btnRevoke"
        Me.btnRevoke.Selected_Silent = False
        Me.btnRevoke.Size = New System.Drawing.Size(175, 33)
        Me.btnRevoke.TabIndex = 2
        Me.btnRevoke.Tag = "REVOKED"
        Me.btnRevoke.Text = "REVOCATION"
        '
        'pnlButtons
        '
        Me.pnlButtons.Controls.Add(Me.btnRevoke)
        Me.pnlButtons.Controls.Add(Me.btnReinstate)
        Me.pnlButtons.Controls.Add(Me.btnAmend)
        Me.pnlButtons.Location = New System.Drawing.Point(12, 33)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(200, 210)
        Me.pnlButtons.TabIndex = 12
        '
        'frmClearSentencing_Touch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(615, 282)
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "frmClearSentencing_Touch"
        Me.Text = "Sentencing Management"
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Private WithEvents btnAmend As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents btnReinstate As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents btnRevoke As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents btnOK As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents btnCancel As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlButtons As System.Windows.Forms.Panel
End Class
