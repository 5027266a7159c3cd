<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSearchGrid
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
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.pnlControls = New System.Windows.Forms.Panel
        Me.btnSearchType = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.btnNext = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.btnPrevious = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSearchField = New FENRIZA.Court.CourtControls.Touch.GlassButton
        Me.lblNoResults = New System.Windows.Forms.Label
        Me.pnlBase.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.pnlControls)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(808, 33)
        Me.pnlBase.TabIndex = 0
        '
        'pnlControls
        '
        Me.pnlControls.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.pnlControls.Controls.Add(Me.btnSearchType)
        Me.pnlControls.Controls.Add(Me.btnNext)
        Me.pnlControls.Controls.Add(Me.btnPrevious)
        Me.pnlControls.Controls.Add(Me.txtSearch)
        Me.pnlControls.Controls.Add(Me.Label1)
        Me.pnlControls.Controls.Add(Me.btnSearchField)
        Me.pnlControls.Controls.Add(Me.lblNoResults)
        Me.pnlControls.Location = New System.Drawing.Point(24, 0)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(763, 33)
        Me.pnlControls.TabIndex = 0
        '
        'btnSearchType
        '
        Me.btnSearchType.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSearchType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSearchType.ForeColor = System.Drawing.Color.Black
        Me.btnSearchType.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSearchType.Location = New System.Drawing.Point(651, 4)
        Me.btnSearchType.Name = "btnSearchType"
        Me.btnSearchType.Size = New System.Drawing.Size(96, 25)
        Me.btnSearchType.TabIndex = 235
        Me.btnSearchType.Tag = ""
        Me.btnSearchType.Text = "CONTAINS"
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnNext.ForeColor = System.Drawing.Color.Black
        Me.btnNext.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnNext.Location = New System.Drawing.Point(551, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(76, 25)
        Me.btnNext.TabIndex = 233
        Me.btnNext.Tag = ""
        Me.btnNext.Text = "NEXT"
        '
        'btnPrevious
        '
        Me.btnPrevious.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnPrevious.ForeColor = System.Drawing.Color.Black
        Me.btnPrevious.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnPrevious.Location = New System.Drawing.Point(469, 4)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(76, 25)
        Me.btnPrevious.TabIndex = 232
        Me.btnPrevious.Tag = ""
        Me.btnPrevious.Text = "PREV"
        '
        'txtSearch
        '
        Me.txtSearch.AcceptsReturn = True
        Me.txtSearch.Location = New System.Drawing.Point(296, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(166, 26)
        Me.txtSearch.TabIndex = 231
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 17)
        Me.Label1.TabIndex = 230
        Me.Label1.Text = "Search Field"
        '
        'btnSearchField
        '
        Me.btnSearchField.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSearchField.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.btnSearchField.ForeColor = System.Drawing.Color.Black
        Me.btnSearchField.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSearchField.Location = New System.Drawing.Point(112, 4)
        Me.btnSearchField.Name = "btnSearchField"
        Me.btnSearchField.Size = New System.Drawing.Size(176, 25)
        Me.btnSearchField.TabIndex = 229
        Me.btnSearchField.Tag = ""
        Me.btnSearchField.Text = "Search Field"
        '
        'lblNoResults
        '
        Me.lblNoResults.AutoSize = True
        Me.lblNoResults.Location = New System.Drawing.Point(498, 6)
        Me.lblNoResults.Name = "lblNoResults"
        Me.lblNoResults.Size = New System.Drawing.Size(96, 20)
        Me.lblNoResults.TabIndex = 234
        Me.lblNoResults.Text = "<no results>"
        '
        'ucSearchGrid
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlBase)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucSearchGrid"
        Me.Size = New System.Drawing.Size(808, 33)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlControls.ResumeLayout(False)
        Me.pnlControls.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Private WithEvents btnNext As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnPrevious As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents btnSearchField As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents lblNoResults As System.Windows.Forms.Label
    Private WithEvents btnSearchType As FENRIZA.Court.CourtControls.Touch.GlassButton

End Class
