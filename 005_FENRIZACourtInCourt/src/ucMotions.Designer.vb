<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMotions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMotions))
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.fgMotions = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.UltraSplitter1 = New Infragistics.Win.Misc.UltraSplitter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.splitCharges = New Infragistics.Win.Misc.UltraSplitter()
        Me.pnlCharges = New System.Windows.Forms.Panel()
        Me.fgCharges = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.CommentTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.EventComboBox = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ResultComboBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ByComboBox = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ConditionsTextBox = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RemoveButton = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        CType(Me.fgMotions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlCharges.SuspendLayout()
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgMotions
        '
        Me.fgMotions.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgMotions.AutoGenerateColumns = False
        Me.fgMotions.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D
        Me.fgMotions.ColumnInfo = resources.GetString("fgMotions.ColumnInfo")
        Me.fgMotions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgMotions.ExtendLastCol = True
        Me.fgMotions.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        Me.fgMotions.Location = New System.Drawing.Point(0, 0)
        Me.fgMotions.Name = "fgMotions"
        Me.fgMotions.Rows.Count = 1
        Me.fgMotions.Rows.DefaultSize = 23
        Me.fgMotions.Rows.MinSize = 30
        Me.fgMotions.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgMotions.Size = New System.Drawing.Size(813, 146)
        Me.fgMotions.StyleInfo = resources.GetString("fgMotions.StyleInfo")
        Me.fgMotions.TabIndex = 12
        '
        'UltraSplitter1
        '
        Appearance1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UltraSplitter1.Appearance = Appearance1
        Me.UltraSplitter1.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance2.BackColor = System.Drawing.Color.SteelBlue
        Me.UltraSplitter1.ButtonAppearance = Appearance2
        Me.UltraSplitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UltraSplitter1.Location = New System.Drawing.Point(0, 192)
        Me.UltraSplitter1.Name = "UltraSplitter1"
        Me.UltraSplitter1.RestoreExtent = 100
        Me.UltraSplitter1.Size = New System.Drawing.Size(813, 13)
        Me.UltraSplitter1.TabIndex = 225
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgMotions)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(813, 146)
        Me.Panel1.TabIndex = 226
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.splitCharges)
        Me.Panel2.Controls.Add(Me.pnlCharges)
        Me.Panel2.Controls.Add(Me.CommentTextBox)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.EventComboBox)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.ResultComboBox)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.ByComboBox)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TypeComboBox)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ConditionsTextBox)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 205)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(813, 218)
        Me.Panel2.TabIndex = 227
        '
        'splitCharges
        '
        Appearance3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.splitCharges.Appearance = Appearance3
        Me.splitCharges.BackColor = System.Drawing.Color.LightSteelBlue
        Appearance4.BackColor = System.Drawing.Color.SteelBlue
        Me.splitCharges.ButtonAppearance = Appearance4
        Me.splitCharges.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.splitCharges.Location = New System.Drawing.Point(0, 113)
        Me.splitCharges.Name = "splitCharges"
        Me.splitCharges.RestoreExtent = 147
        Me.splitCharges.Size = New System.Drawing.Size(813, 13)
        Me.splitCharges.TabIndex = 248
        '
        'pnlCharges
        '
        Me.pnlCharges.Controls.Add(Me.fgCharges)
        Me.pnlCharges.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlCharges.Location = New System.Drawing.Point(0, 126)
        Me.pnlCharges.Name = "pnlCharges"
        Me.pnlCharges.Size = New System.Drawing.Size(813, 92)
        Me.pnlCharges.TabIndex = 247
        '
        'fgCharges
        '
        Me.fgCharges.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgCharges.AutoGenerateColumns = False
        Me.fgCharges.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.Fixed3D
        Me.fgCharges.ColumnInfo = resources.GetString("fgCharges.ColumnInfo")
        Me.fgCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgCharges.ExtendLastCol = True
        Me.fgCharges.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.fgCharges.Location = New System.Drawing.Point(0, 0)
        Me.fgCharges.Name = "fgCharges"
        Me.fgCharges.Rows.Count = 3
        Me.fgCharges.Rows.DefaultSize = 22
        Me.fgCharges.Rows.MinSize = 30
        Me.fgCharges.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.fgCharges.Size = New System.Drawing.Size(813, 92)
        Me.fgCharges.StyleInfo = resources.GetString("fgCharges.StyleInfo")
        Me.fgCharges.TabIndex = 12
        '
        'CommentTextBox
        '
        Me.CommentTextBox.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.CommentTextBox.Location = New System.Drawing.Point(582, 51)
        Me.CommentTextBox.Name = "CommentTextBox"
        Me.CommentTextBox.Size = New System.Drawing.Size(223, 28)
        Me.CommentTextBox.TabIndex = 246
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(478, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 23)
        Me.Label5.TabIndex = 245
        Me.Label5.Text = "Comment"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(478, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 23)
        Me.Label6.TabIndex = 244
        Me.Label6.Text = "Conditions"
        '
        'EventComboBox
        '
        Me.EventComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EventComboBox.DropDownWidth = 400
        Me.EventComboBox.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.EventComboBox.FormattingEnabled = True
        Me.EventComboBox.Location = New System.Drawing.Point(298, 51)
        Me.EventComboBox.Name = "EventComboBox"
        Me.EventComboBox.Size = New System.Drawing.Size(162, 29)
        Me.EventComboBox.TabIndex = 243
        Me.EventComboBox.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(232, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 23)
        Me.Label3.TabIndex = 242
        Me.Label3.Text = "Event"
        Me.Label3.Visible = False
        '
        'ResultComboBox
        '
        Me.ResultComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ResultComboBox.DropDownWidth = 400
        Me.ResultComboBox.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.ResultComboBox.FormattingEnabled = True
        Me.ResultComboBox.Location = New System.Drawing.Point(298, 14)
        Me.ResultComboBox.Name = "ResultComboBox"
        Me.ResultComboBox.Size = New System.Drawing.Size(162, 29)
        Me.ResultComboBox.TabIndex = 241
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(232, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 23)
        Me.Label4.TabIndex = 240
        Me.Label4.Text = "Result"
        '
        'ByComboBox
        '
        Me.ByComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ByComboBox.DropDownWidth = 400
        Me.ByComboBox.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.ByComboBox.FormattingEnabled = True
        Me.ByComboBox.Location = New System.Drawing.Point(58, 51)
        Me.ByComboBox.Name = "ByComboBox"
        Me.ByComboBox.Size = New System.Drawing.Size(162, 29)
        Me.ByComboBox.TabIndex = 239
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(3, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 23)
        Me.Label2.TabIndex = 238
        Me.Label2.Text = "By"
        '
        'TypeComboBox
        '
        Me.TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TypeComboBox.DropDownWidth = 400
        Me.TypeComboBox.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.TypeComboBox.FormattingEnabled = True
        Me.TypeComboBox.Location = New System.Drawing.Point(58, 14)
        Me.TypeComboBox.Name = "TypeComboBox"
        Me.TypeComboBox.Size = New System.Drawing.Size(162, 29)
        Me.TypeComboBox.TabIndex = 237
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 23)
        Me.Label1.TabIndex = 236
        Me.Label1.Text = "Type"
        '
        'ConditionsTextBox
        '
        Me.ConditionsTextBox.Font = New System.Drawing.Font("Tahoma", 13.0!)
        Me.ConditionsTextBox.Location = New System.Drawing.Point(582, 14)
        Me.ConditionsTextBox.Name = "ConditionsTextBox"
        Me.ConditionsTextBox.Size = New System.Drawing.Size(223, 28)
        Me.ConditionsTextBox.TabIndex = 235
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RemoveButton)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(813, 46)
        Me.Panel3.TabIndex = 228
        '
        'RemoveButton
        '
        Me.RemoveButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.RemoveButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.RemoveButton.ForeColor = System.Drawing.Color.Black
        Me.RemoveButton.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.RemoveButton.Location = New System.Drawing.Point(7, 3)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(109, 38)
        Me.RemoveButton.TabIndex = 223
        Me.RemoveButton.Tag = "False"
        Me.RemoveButton.Text = "REMOVE"
        '
        'ucMotions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.UltraSplitter1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ucMotions"
        Me.Size = New System.Drawing.Size(813, 423)
        CType(Me.fgMotions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlCharges.ResumeLayout(False)
        CType(Me.fgCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgMotions As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents RemoveButton As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents UltraSplitter1 As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents CommentTextBox As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents EventComboBox As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ResultComboBox As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ByComboBox As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TypeComboBox As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ConditionsTextBox As TextBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents splitCharges As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents pnlCharges As System.Windows.Forms.Panel
    Friend WithEvents fgCharges As C1.Win.C1FlexGrid.C1FlexGrid
End Class
