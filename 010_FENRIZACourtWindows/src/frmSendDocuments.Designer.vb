<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendDocuments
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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendDocuments))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.fgDockets = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.txtComments = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cboToParty = New FENRIZA.GalsaLix.CourtComboBox()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.btnParty = New System.Windows.Forms.Button()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 35)
        Me.Label1.Name = "Label1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label1, Nothing)
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Subject"
        '
        'txtSubject
        '
        Me.txtSubject.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSubject.Location = New System.Drawing.Point(74, 32)
        Me.txtSubject.Name = "txtSubject"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSubject, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSubject, Nothing)
        Me.txtSubject.Size = New System.Drawing.Size(296, 20)
        Me.txtSubject.TabIndex = 1
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.Panel2)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance1
        Me.UltraGroupBox1.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 139)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.UltraGroupBox1, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.UltraGroupBox1, Nothing)
        Me.UltraGroupBox1.Size = New System.Drawing.Size(591, 264)
        Me.UltraGroupBox1.TabIndex = 3
        Me.UltraGroupBox1.Text = "Dockets"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2007
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.fgDockets)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 21)
        Me.Panel2.Name = "Panel2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Panel2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Panel2, Nothing)
        Me.Panel2.Size = New System.Drawing.Size(585, 240)
        Me.Panel2.TabIndex = 0
        '
        'fgDockets
        '
        Me.fgDockets.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgDockets.ColumnInfo = resources.GetString("fgDockets.ColumnInfo")
        Me.fgDockets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDockets.Enabled = False
        Me.fgDockets.ExtendLastCol = True
        Me.fgDockets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgDockets.Location = New System.Drawing.Point(0, 0)
        Me.fgDockets.Name = "fgDockets"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.fgDockets, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.fgDockets, Nothing)
        Me.fgDockets.Rows.DefaultSize = 19
        Me.fgDockets.Size = New System.Drawing.Size(585, 240)
        Me.fgDockets.StyleInfo = resources.GetString("fgDockets.StyleInfo")
        Me.fgDockets.TabIndex = 9
        '
        'txtComments
        '
        Me.txtComments.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComments.Location = New System.Drawing.Point(74, 58)
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtComments, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtComments, Nothing)
        Me.txtComments.Size = New System.Drawing.Size(296, 58)
        Me.txtComments.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 58)
        Me.Label2.Name = "Label2"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label2, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label2, Nothing)
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Comments"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 8)
        Me.Label3.Name = "Label3"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.Label3, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.Label3, Nothing)
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "To"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(444, 428)
        Me.cmdOk.Name = "cmdOk"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cmdOk, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cmdOk, Nothing)
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 141
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(525, 428)
        Me.cmdCancel.Name = "cmdCancel"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cmdCancel, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cmdCancel, Nothing)
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 142
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cboToParty
        '
        Me.cboToParty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToParty.DropDownWidth = 200
        Me.cboToParty.FormattingEnabled = True
        Me.cboToParty.GridColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboToParty.GroupColor = System.Drawing.SystemColors.WindowText
        Me.cboToParty.Location = New System.Drawing.Point(74, 5)
        Me.cboToParty.Name = "cboToParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.cboToParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.cboToParty, Nothing)
        Me.cboToParty.FENRIZADisplayClass = "CaseParties"
        Me.cboToParty.FENRIZADisplayMember = "DisplayName"
        Me.cboToParty.FENRIZAFilter.ComparisonType = FENRIZALib.ComparisonTypes.ctNone
        Me.cboToParty.FENRIZAFilter.Field = Nothing
        Me.cboToParty.FENRIZAFilter.Value = Nothing
        Me.cboToParty.FENRIZAValueMember = "PartyID"
        Me.cboToParty.Size = New System.Drawing.Size(296, 21)
        Me.cboToParty.TabIndex = 0
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'btnParty
        '
        Me.btnParty.Location = New System.Drawing.Point(376, 5)
        Me.btnParty.Name = "btnParty"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.btnParty, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.btnParty, Nothing)
        Me.btnParty.Size = New System.Drawing.Size(90, 23)
        Me.btnParty.TabIndex = 143
        Me.btnParty.Text = "Party Search"
        Me.btnParty.UseVisualStyleBackColor = True
        '
        'frmSendDocuments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(615, 462)
        Me.Controls.Add(Me.btnParty)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cboToParty)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtComments)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSendDocuments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Documents"
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.fgDockets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents fgDockets As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtComments As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboToParty As FENRIZA.GalsaLix.CourtComboBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents btnParty As System.Windows.Forms.Button
End Class
