<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucCompliances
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCompliances))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.fgCompliance = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CaseFeeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HoldButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.CompleteButton = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.ChargeComboBox = New System.Windows.Forms.ComboBox()
        Me.ActionComboBox = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.TypeComboBox = New FENRIZA.Court.CourtControls.LookupComboBox(Me.components)
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlDateActionOrdered = New System.Windows.Forms.Panel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.btnDateActionOrdered = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpDateActionOrdered = New System.Windows.Forms.DateTimePicker()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.txtDateActionOrdered = New System.Windows.Forms.TextBox()
        Me.pnlRequiredBy = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnRequiredBy = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpRequiredBy = New System.Windows.Forms.DateTimePicker()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtRequiredBy = New System.Windows.Forms.TextBox()
        Me.pnlDateActionIssued = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnDateActionIssued = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpDateActionIssued = New System.Windows.Forms.DateTimePicker()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtDateActionIssued = New System.Windows.Forms.TextBox()
        Me.pnlCompletedOn = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtCompletedOn = New System.Windows.Forms.TextBox()
        Me.btnCompletedOn = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.dtpCompletedOn = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RemoveButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.UltraSplitter1 = New Infragistics.Win.Misc.UltraSplitter()
        CType(Me.fgCompliance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.pnlDateActionOrdered.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.pnlRequiredBy.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.pnlDateActionIssued.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlCompletedOn.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgCompliance
        '
        Me.fgCompliance.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCompliance.AutoGenerateColumns = False
        Me.fgCompliance.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D
        Me.fgCompliance.ColumnInfo = resources.GetString("fgCompliance.ColumnInfo")
        Me.fgCompliance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCompliance.ExtendLastCol = True
        Me.fgCompliance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.fgCompliance.Location = New System.Drawing.Point(0, 50)
        Me.fgCompliance.Name = "fgCompliance"
        Me.fgCompliance.Rows.Count = 1
        Me.fgCompliance.Rows.DefaultSize = 23
        Me.fgCompliance.Rows.MinSize = 30
        Me.fgCompliance.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgCompliance.Size = New System.Drawing.Size(1120, 210)
        Me.fgCompliance.StyleInfo = resources.GetString("fgCompliance.StyleInfo")
        Me.fgCompliance.TabIndex = 12
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 8
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CaseFeeComboBox, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.HoldButton, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CompleteButton, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ChargeComboBox, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ActionComboBox, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TypeComboBox, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.pnlDateActionOrdered, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.pnlRequiredBy, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.pnlDateActionIssued, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.pnlCompletedOn, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CommentTextBox, 7, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 270)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1120, 220)
        Me.TableLayoutPanel3.TabIndex = 243
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(3, 159)
        Me.Label19.Name = "Label19"
        Me.Label19.Padding = New System.Windows.Forms.Padding(5)
        Me.Label19.Size = New System.Drawing.Size(65, 28)
        Me.Label19.TabIndex = 248
        Me.Label19.Text = "Action"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(3, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(5)
        Me.Label11.Size = New System.Drawing.Size(72, 28)
        Me.Label11.TabIndex = 236
        Me.Label11.Text = "Charge"
        '
        'CaseFeeComboBox
        '
        Me.CaseFeeComboBox.DisplayMember = "Text"
        Me.CaseFeeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CaseFeeComboBox.DropDownWidth = 500
        Me.CaseFeeComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.CaseFeeComboBox.FormattingEnabled = True
        Me.CaseFeeComboBox.Location = New System.Drawing.Point(99, 95)
        Me.CaseFeeComboBox.Name = "CaseFeeComboBox"
        Me.CaseFeeComboBox.Size = New System.Drawing.Size(198, 26)
        Me.CaseFeeComboBox.TabIndex = 239
        Me.CaseFeeComboBox.ValueMember = "ID"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(3, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(5)
        Me.Label12.Size = New System.Drawing.Size(90, 28)
        Me.Label12.TabIndex = 238
        Me.Label12.Text = "Case Fee"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(313, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(5)
        Me.Label13.Size = New System.Drawing.Size(79, 28)
        Me.Label13.TabIndex = 240
        Me.Label13.Text = "Ordered"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(313, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(5)
        Me.Label14.Size = New System.Drawing.Size(67, 28)
        Me.Label14.TabIndex = 242
        Me.Label14.Text = "Issued"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(313, 92)
        Me.Label15.Name = "Label15"
        Me.Label15.Padding = New System.Windows.Forms.Padding(5)
        Me.Label15.Size = New System.Drawing.Size(109, 28)
        Me.Label15.TabIndex = 243
        Me.Label15.Text = "Required By"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(313, 159)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(126, 28)
        Me.Label1.TabIndex = 265
        Me.Label1.Text = "Completed On"
        '
        'HoldButton
        '
        Me.HoldButton.AutoEllipsis = True
        Me.HoldButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.HoldButton.ComboItem = Nothing
        Me.HoldButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HoldButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.HoldButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HoldButton.ForeColor = System.Drawing.Color.Black
        Me.HoldButton.GlowColor = System.Drawing.Color.White
        Me.HoldButton.ICP = False
        Me.HoldButton.ICPComboCollectionName = ""
        Me.HoldButton.ICPSelectionTitle = ""
        Me.HoldButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.NONE
        Me.HoldButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.HoldButton.Location = New System.Drawing.Point(599, 3)
        Me.HoldButton.Lookup = Nothing
        Me.HoldButton.Name = "HoldButton"
        Me.HoldButton.Selected_Silent = False
        Me.HoldButton.Size = New System.Drawing.Size(128, 40)
        Me.HoldButton.TabIndex = 249
        Me.HoldButton.Tag = "Sentencing"
        Me.HoldButton.Text = "HOLD"
        '
        'CompleteButton
        '
        Me.CompleteButton.AutoEllipsis = True
        Me.CompleteButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.CompleteButton.ComboItem = Nothing
        Me.CompleteButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CompleteButton.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.CompleteButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CompleteButton.ForeColor = System.Drawing.Color.Black
        Me.CompleteButton.GlowColor = System.Drawing.Color.White
        Me.CompleteButton.ICP = False
        Me.CompleteButton.ICPComboCollectionName = ""
        Me.CompleteButton.ICPSelectionTitle = ""
        Me.CompleteButton.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.NONE
        Me.CompleteButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.CompleteButton.Location = New System.Drawing.Point(599, 49)
        Me.CompleteButton.Lookup = Nothing
        Me.CompleteButton.Name = "CompleteButton"
        Me.CompleteButton.Selected_Silent = False
        Me.CompleteButton.Size = New System.Drawing.Size(128, 40)
        Me.CompleteButton.TabIndex = 250
        Me.CompleteButton.Tag = "Sentencing"
        Me.CompleteButton.Text = "COMPLETE"
        '
        'ChargeComboBox
        '
        Me.ChargeComboBox.DisplayMember = "Text"
        Me.ChargeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChargeComboBox.DropDownWidth = 500
        Me.ChargeComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ChargeComboBox.FormattingEnabled = True
        Me.ChargeComboBox.Location = New System.Drawing.Point(99, 49)
        Me.ChargeComboBox.Name = "ChargeComboBox"
        Me.ChargeComboBox.Size = New System.Drawing.Size(198, 26)
        Me.ChargeComboBox.TabIndex = 237
        Me.ChargeComboBox.ValueMember = "ID"
        '
        'ActionComboBox
        '
        Me.ActionComboBox.AllowedLookupCodes = ""
        Me.ActionComboBox.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.ActionComboBox.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.ActionComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.ActionComboBox.FormattingEnabled = True
        Me.ActionComboBox.InGrid = False
        Me.ActionComboBox.Location = New System.Drawing.Point(99, 162)
        Me.ActionComboBox.LookupGroup = "ComplianceAction"
        Me.ActionComboBox.MaxWidth = 198
        Me.ActionComboBox.Name = "ActionComboBox"
        Me.ActionComboBox.ReadOnly = False
        Me.ActionComboBox.SelectedCode = ""
        Me.ActionComboBox.SelectedItem = Nothing
        Me.ActionComboBox.SelectedValue = ""
        Me.ActionComboBox.Size = New System.Drawing.Size(198, 26)
        Me.ActionComboBox.TabAfterSelection = False
        Me.ActionComboBox.TabIndex = 257
        '
        'TypeComboBox
        '
        Me.TypeComboBox.AllowedLookupCodes = ""
        Me.TypeComboBox.DisplayMemberMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayMemberMode.Description
        Me.TypeComboBox.DisplayStatusMode = FENRIZA.Court.CourtControls.LookupComboBox.eDisplayStatusMode.None
        Me.TypeComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.InGrid = False
        Me.TypeComboBox.Location = New System.Drawing.Point(99, 3)
        Me.TypeComboBox.LookupGroup = "ComplianceTypeICP"
        Me.TypeComboBox.MaxWidth = 198
        Me.TypeComboBox.Name = "TypeComboBox"
        Me.TypeComboBox.ReadOnly = False
        Me.TypeComboBox.SelectedCode = ""
        Me.TypeComboBox.SelectedItem = Nothing
        Me.TypeComboBox.SelectedValue = ""
        Me.TypeComboBox.Size = New System.Drawing.Size(198, 26)
        Me.TypeComboBox.TabAfterSelection = False
        Me.TypeComboBox.TabIndex = 256
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(5)
        Me.Label10.Size = New System.Drawing.Size(54, 28)
        Me.Label10.TabIndex = 234
        Me.Label10.Text = "Type"
        '
        'pnlDateActionOrdered
        '
        Me.pnlDateActionOrdered.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlDateActionOrdered.Controls.Add(Me.Panel25)
        Me.pnlDateActionOrdered.Location = New System.Drawing.Point(443, 1)
        Me.pnlDateActionOrdered.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlDateActionOrdered.Name = "pnlDateActionOrdered"
        Me.pnlDateActionOrdered.Size = New System.Drawing.Size(142, 43)
        Me.pnlDateActionOrdered.TabIndex = 261
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.Silver
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.btnDateActionOrdered)
        Me.Panel25.Controls.Add(Me.dtpDateActionOrdered)
        Me.Panel25.Controls.Add(Me.Panel26)
        Me.Panel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel25.Location = New System.Drawing.Point(0, 0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(142, 43)
        Me.Panel25.TabIndex = 0
        '
        'btnDateActionOrdered
        '
        Me.btnDateActionOrdered.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDateActionOrdered.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDateActionOrdered.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDateActionOrdered.ForeColor = System.Drawing.Color.Black
        Me.btnDateActionOrdered.GlowColor = System.Drawing.Color.White
        Me.btnDateActionOrdered.Image = My.Resources.Resources.Calendar_32
        Me.btnDateActionOrdered.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDateActionOrdered.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDateActionOrdered.Location = New System.Drawing.Point(88, 1)
        Me.btnDateActionOrdered.Name = "btnDateActionOrdered"
        Me.btnDateActionOrdered.Size = New System.Drawing.Size(49, 41)
        Me.btnDateActionOrdered.TabIndex = 141
        Me.btnDateActionOrdered.Tag = ""
        '
        'dtpDateActionOrdered
        '
        Me.dtpDateActionOrdered.Location = New System.Drawing.Point(125, 12)
        Me.dtpDateActionOrdered.Name = "dtpDateActionOrdered"
        Me.dtpDateActionOrdered.Size = New System.Drawing.Size(10, 20)
        Me.dtpDateActionOrdered.TabIndex = 142
        '
        'Panel26
        '
        Me.Panel26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel26.BackColor = System.Drawing.SystemColors.Window
        Me.Panel26.Controls.Add(Me.txtDateActionOrdered)
        Me.Panel26.Location = New System.Drawing.Point(2, 5)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(82, 29)
        Me.Panel26.TabIndex = 3
        '
        'txtDateActionOrdered
        '
        Me.txtDateActionOrdered.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateActionOrdered.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateActionOrdered.Location = New System.Drawing.Point(1, 3)
        Me.txtDateActionOrdered.Name = "txtDateActionOrdered"
        Me.txtDateActionOrdered.Size = New System.Drawing.Size(78, 24)
        Me.txtDateActionOrdered.TabIndex = 6
        Me.txtDateActionOrdered.Text = "10/24/1966"
        '
        'pnlRequiredBy
        '
        Me.pnlRequiredBy.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlRequiredBy.Controls.Add(Me.Panel6)
        Me.pnlRequiredBy.Location = New System.Drawing.Point(443, 93)
        Me.pnlRequiredBy.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlRequiredBy.Name = "pnlRequiredBy"
        Me.pnlRequiredBy.Size = New System.Drawing.Size(142, 43)
        Me.pnlRequiredBy.TabIndex = 263
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btnRequiredBy)
        Me.Panel6.Controls.Add(Me.dtpRequiredBy)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(142, 43)
        Me.Panel6.TabIndex = 0
        '
        'btnRequiredBy
        '
        Me.btnRequiredBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRequiredBy.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnRequiredBy.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRequiredBy.ForeColor = System.Drawing.Color.Black
        Me.btnRequiredBy.GlowColor = System.Drawing.Color.White
        Me.btnRequiredBy.Image = My.Resources.Resources.Calendar_32
        Me.btnRequiredBy.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRequiredBy.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnRequiredBy.Location = New System.Drawing.Point(88, 0)
        Me.btnRequiredBy.Name = "btnRequiredBy"
        Me.btnRequiredBy.Size = New System.Drawing.Size(49, 41)
        Me.btnRequiredBy.TabIndex = 141
        Me.btnRequiredBy.Tag = ""
        '
        'dtpRequiredBy
        '
        Me.dtpRequiredBy.Location = New System.Drawing.Point(125, 12)
        Me.dtpRequiredBy.Name = "dtpRequiredBy"
        Me.dtpRequiredBy.Size = New System.Drawing.Size(10, 20)
        Me.dtpRequiredBy.TabIndex = 142
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.SystemColors.Window
        Me.Panel7.Controls.Add(Me.txtRequiredBy)
        Me.Panel7.Location = New System.Drawing.Point(3, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(82, 29)
        Me.Panel7.TabIndex = 3
        '
        'txtRequiredBy
        '
        Me.txtRequiredBy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRequiredBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRequiredBy.Location = New System.Drawing.Point(1, 3)
        Me.txtRequiredBy.Name = "txtRequiredBy"
        Me.txtRequiredBy.Size = New System.Drawing.Size(78, 24)
        Me.txtRequiredBy.TabIndex = 6
        Me.txtRequiredBy.Text = "10/24/1966"
        '
        'pnlDateActionIssued
        '
        Me.pnlDateActionIssued.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlDateActionIssued.Controls.Add(Me.Panel3)
        Me.pnlDateActionIssued.Location = New System.Drawing.Point(443, 47)
        Me.pnlDateActionIssued.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlDateActionIssued.Name = "pnlDateActionIssued"
        Me.pnlDateActionIssued.Size = New System.Drawing.Size(142, 43)
        Me.pnlDateActionIssued.TabIndex = 262
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnDateActionIssued)
        Me.Panel3.Controls.Add(Me.dtpDateActionIssued)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(142, 43)
        Me.Panel3.TabIndex = 0
        '
        'btnDateActionIssued
        '
        Me.btnDateActionIssued.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDateActionIssued.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDateActionIssued.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDateActionIssued.ForeColor = System.Drawing.Color.Black
        Me.btnDateActionIssued.GlowColor = System.Drawing.Color.White
        Me.btnDateActionIssued.Image = My.Resources.Resources.Calendar_32
        Me.btnDateActionIssued.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDateActionIssued.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDateActionIssued.Location = New System.Drawing.Point(88, 0)
        Me.btnDateActionIssued.Name = "btnDateActionIssued"
        Me.btnDateActionIssued.Size = New System.Drawing.Size(49, 41)
        Me.btnDateActionIssued.TabIndex = 141
        Me.btnDateActionIssued.Tag = ""
        '
        'dtpDateActionIssued
        '
        Me.dtpDateActionIssued.Location = New System.Drawing.Point(125, 12)
        Me.dtpDateActionIssued.Name = "dtpDateActionIssued"
        Me.dtpDateActionIssued.Size = New System.Drawing.Size(10, 20)
        Me.dtpDateActionIssued.TabIndex = 142
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.SystemColors.Window
        Me.Panel4.Controls.Add(Me.txtDateActionIssued)
        Me.Panel4.Location = New System.Drawing.Point(3, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(82, 29)
        Me.Panel4.TabIndex = 3
        '
        'txtDateActionIssued
        '
        Me.txtDateActionIssued.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDateActionIssued.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateActionIssued.Location = New System.Drawing.Point(1, 3)
        Me.txtDateActionIssued.Name = "txtDateActionIssued"
        Me.txtDateActionIssued.Size = New System.Drawing.Size(78, 24)
        Me.txtDateActionIssued.TabIndex = 6
        Me.txtDateActionIssued.Text = "10/24/1966"
        '
        'pnlCompletedOn
        '
        Me.pnlCompletedOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.pnlCompletedOn.Controls.Add(Me.Panel5)
        Me.pnlCompletedOn.Location = New System.Drawing.Point(443, 160)
        Me.pnlCompletedOn.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlCompletedOn.Name = "pnlCompletedOn"
        Me.pnlCompletedOn.Size = New System.Drawing.Size(142, 43)
        Me.pnlCompletedOn.TabIndex = 264
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.btnCompletedOn)
        Me.Panel5.Controls.Add(Me.dtpCompletedOn)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(142, 43)
        Me.Panel5.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.txtCompletedOn)
        Me.Panel2.Location = New System.Drawing.Point(3, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(82, 29)
        Me.Panel2.TabIndex = 3
        '
        'txtCompletedOn
        '
        Me.txtCompletedOn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompletedOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompletedOn.Location = New System.Drawing.Point(1, 3)
        Me.txtCompletedOn.Name = "txtCompletedOn"
        Me.txtCompletedOn.Size = New System.Drawing.Size(78, 24)
        Me.txtCompletedOn.TabIndex = 6
        Me.txtCompletedOn.Text = "10/24/1966"
        '
        'btnCompletedOn
        '
        Me.btnCompletedOn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCompletedOn.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnCompletedOn.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompletedOn.ForeColor = System.Drawing.Color.Black
        Me.btnCompletedOn.GlowColor = System.Drawing.Color.White
        Me.btnCompletedOn.Image = My.Resources.Resources.Calendar_32
        Me.btnCompletedOn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCompletedOn.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnCompletedOn.Location = New System.Drawing.Point(88, 1)
        Me.btnCompletedOn.Name = "btnCompletedOn"
        Me.btnCompletedOn.Size = New System.Drawing.Size(49, 41)
        Me.btnCompletedOn.TabIndex = 141
        '
        'dtpCompletedOn
        '
        Me.dtpCompletedOn.Location = New System.Drawing.Point(125, 12)
        Me.dtpCompletedOn.Name = "dtpCompletedOn"
        Me.dtpCompletedOn.Size = New System.Drawing.Size(10, 20)
        Me.dtpCompletedOn.TabIndex = 142
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(733, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(5)
        Me.Label18.Size = New System.Drawing.Size(91, 28)
        Me.Label18.TabIndex = 247
        Me.Label18.Text = "Comment"
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.CommentTextBox.Location = New System.Drawing.Point(733, 49)
        Me.CommentTextBox.Multiline = True
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.TableLayoutPanel3.SetRowSpan(Me.CommentTextBox, 2)
        Me.CommentTextBox.Size = New System.Drawing.Size(339, 107)
        Me.CommentTextBox.TabIndex = 232
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RemoveButton)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1120, 50)
        Me.Panel1.TabIndex = 244
        '
        'RemoveButton
        '
        Me.RemoveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.RemoveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.RemoveButton.ForeColor = System.Drawing.Color.Black
        Me.RemoveButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.RemoveButton.Location = New System.Drawing.Point(6, 3)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(109, 38)
        Me.RemoveButton.TabIndex = 223
        Me.RemoveButton.Tag = "False"
        Me.RemoveButton.Text = "REMOVE"
        '
        'UltraSplitter1
        '
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter1.Appearance = Appearance1
        Me.UltraSplitter1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter1.ButtonAppearance = Appearance2
        Me.UltraSplitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UltraSplitter1.Location = New System.Drawing.Point(0, 260)
        Me.UltraSplitter1.Name = "UltraSplitter1"
        Me.UltraSplitter1.RestoreExtent = 100
        Me.UltraSplitter1.Size = New System.Drawing.Size(1120, 10)
        Me.UltraSplitter1.TabIndex = 245
        '
        'ucCompliances
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.fgCompliance)
        Me.Controls.Add(Me.UltraSplitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Name = "ucCompliances"
        Me.Size = New System.Drawing.Size(1120, 490)
        CType(Me.fgCompliance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.pnlDateActionOrdered.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.pnlRequiredBy.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.pnlDateActionIssued.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnlCompletedOn.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents RemoveButton As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents fgCompliance As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ChargeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CaseFeeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents HoldButton As FENRIZA.Court.CourtControls.Touch.LookupButton
    Private WithEvents CompleteButton As FENRIZA.Court.CourtControls.Touch.LookupButton
    Friend WithEvents Label19 As Label
    Friend WithEvents ActionComboBox As CourtControls.LookupComboBox
    Friend WithEvents TypeComboBox As CourtControls.LookupComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents UltraSplitter1 As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents pnlDateActionOrdered As Panel
    Friend WithEvents Panel25 As Panel
    Private WithEvents btnDateActionOrdered As CourtControls.Touch.GlassButton
    Friend WithEvents dtpDateActionOrdered As DateTimePicker
    Friend WithEvents Panel26 As Panel
    Friend WithEvents txtDateActionOrdered As TextBox
    Friend WithEvents pnlRequiredBy As Panel
    Friend WithEvents Panel6 As Panel
    Private WithEvents btnRequiredBy As CourtControls.Touch.GlassButton
    Friend WithEvents dtpRequiredBy As DateTimePicker
    Friend WithEvents Panel7 As Panel
    Friend WithEvents txtRequiredBy As TextBox
    Friend WithEvents pnlDateActionIssued As Panel
    Friend WithEvents Panel3 As Panel
    Private WithEvents btnDateActionIssued As CourtControls.Touch.GlassButton
    Friend WithEvents dtpDateActionIssued As DateTimePicker
    Friend WithEvents Panel4 As Panel
    Friend WithEvents txtDateActionIssued As TextBox
    Friend WithEvents txtCompletedOn As TextBox
    Friend WithEvents Panel2 As Panel
    Private WithEvents btnCompletedOn As CourtControls.Touch.GlassButton
    Friend WithEvents dtpCompletedOn As DateTimePicker
    Friend WithEvents Panel5 As Panel
    Friend WithEvents pnlCompletedOn As Panel
    Friend WithEvents Label1 As Label
End Class
