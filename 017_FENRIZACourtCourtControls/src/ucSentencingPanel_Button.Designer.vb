<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSentencingPanel_Button
    Inherits System.Windows.Forms.UserControl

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
        Me.numPad = New FENRIZA.Court.CourtControls.Touch.ucNumberPad()
        Me.lkpType = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.lkpCode = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.LookupPanel_Button1 = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.lkpConditions = New FENRIZA.Court.CourtControls.LookupPanel_Button()
        Me.pnlCode = New System.Windows.Forms.Panel()
        Me.cmdClearAll = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.pnlType = New System.Windows.Forms.Panel()
        Me.pnlNumpad = New System.Windows.Forms.Panel()
        Me.pnlNumPad2 = New System.Windows.Forms.Panel()
        Me.pnlCode.SuspendLayout()
        Me.pnlType.SuspendLayout()
        Me.pnlNumpad.SuspendLayout()
        Me.pnlNumPad2.SuspendLayout()
        Me.SuspendLayout()
        '
        'numPad
        '
        Me.numPad.BackColor = System.Drawing.Color.Silver
        Me.numPad.CostsOfSupervision = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.CourtCosts = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Days = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.DisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.TermLength
        Me.numPad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.numPad.Fines = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numPad.Hours = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Location = New System.Drawing.Point(0, 0)
        Me.numPad.Months = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Name = "numPad"
        Me.numPad.NonTermValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Padding = New System.Windows.Forms.Padding(1)
        Me.numPad.Size = New System.Drawing.Size(200, 350)
        Me.numPad.TabIndex = 208
        Me.numPad.TermsVisible = True
        Me.numPad.Title = "Length of Term"
        Me.numPad.TotalCostsAndFines = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numPad.Years = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lkpType
        '
        Me.lkpType.AllowMultiple = False
        Me.lkpType.BaseItem = Nothing
        Me.lkpType.Code = ""
        Me.lkpType.Dock = System.Windows.Forms.DockStyle.Top
        Me.lkpType.FieldName = ""
        Me.lkpType.Location = New System.Drawing.Point(0, 0)
        Me.lkpType.LookupGroup = ""
        Me.lkpType.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.lkpType.Name = "lkpType"
        Me.lkpType.SelectedItem = Nothing
        Me.lkpType.Size = New System.Drawing.Size(190, 86)
        Me.lkpType.TabIndex = 209
        Me.lkpType.Title = "Title_Type"
        '
        'lkpCode
        '
        Me.lkpCode.AllowMultiple = False
        Me.lkpCode.BaseItem = Nothing
        Me.lkpCode.Code = ""
        Me.lkpCode.Dock = System.Windows.Forms.DockStyle.Top
        Me.lkpCode.FieldName = ""
        Me.lkpCode.Location = New System.Drawing.Point(0, 0)
        Me.lkpCode.LookupGroup = ""
        Me.lkpCode.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.lkpCode.Name = "lkpCode"
        Me.lkpCode.SelectedItem = Nothing
        Me.lkpCode.Size = New System.Drawing.Size(190, 86)
        Me.lkpCode.TabIndex = 210
        Me.lkpCode.Title = "Title_Code"
        '
        'LookupPanel_Button1
        '
        Me.LookupPanel_Button1.AllowMultiple = False
        Me.LookupPanel_Button1.BaseItem = Nothing
        Me.LookupPanel_Button1.Code = ""
        Me.LookupPanel_Button1.FieldName = ""
        Me.LookupPanel_Button1.Location = New System.Drawing.Point(0, 0)
        Me.LookupPanel_Button1.LookupGroup = ""
        Me.LookupPanel_Button1.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.LookupPanel_Button1.Name = "LookupPanel_Button1"
        Me.LookupPanel_Button1.SelectedItem = Nothing
        Me.LookupPanel_Button1.Size = New System.Drawing.Size(142, 86)
        Me.LookupPanel_Button1.TabIndex = 209
        Me.LookupPanel_Button1.Title = "Title"
        '
        'lkpConditions
        '
        Me.lkpConditions.AllowMultiple = False
        Me.lkpConditions.BaseItem = Nothing
        Me.lkpConditions.Code = ""
        Me.lkpConditions.Dock = System.Windows.Forms.DockStyle.Top
        Me.lkpConditions.FieldName = ""
        Me.lkpConditions.Location = New System.Drawing.Point(0, 86)
        Me.lkpConditions.LookupGroup = ""
        Me.lkpConditions.MultipleType = FENRIZA.Court.CourtControls.LookupPanel_Button.enumMultipleType.None
        Me.lkpConditions.Name = "lkpConditions"
        Me.lkpConditions.SelectedItem = Nothing
        Me.lkpConditions.Size = New System.Drawing.Size(190, 86)
        Me.lkpConditions.TabIndex = 211
        Me.lkpConditions.Title = "Title_Conditions"
        '
        'pnlCode
        '
        Me.pnlCode.Controls.Add(Me.lkpConditions)
        Me.pnlCode.Controls.Add(Me.lkpCode)
        Me.pnlCode.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlCode.Location = New System.Drawing.Point(190, 0)
        Me.pnlCode.Name = "pnlCode"
        Me.pnlCode.Size = New System.Drawing.Size(190, 531)
        Me.pnlCode.TabIndex = 212
        '
        'cmdClearAll
        '
        Me.cmdClearAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.cmdClearAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdClearAll.ForeColor = System.Drawing.Color.Black
        Me.cmdClearAll.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.cmdClearAll.Location = New System.Drawing.Point(8, 354)
        Me.cmdClearAll.Name = "cmdClearAll"
        Me.cmdClearAll.Size = New System.Drawing.Size(184, 55)
        Me.cmdClearAll.TabIndex = 213
        Me.cmdClearAll.Tag = "False"
        Me.cmdClearAll.Text = "CLEAR ALL"
        '
        'pnlType
        '
        Me.pnlType.Controls.Add(Me.lkpType)
        Me.pnlType.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlType.Location = New System.Drawing.Point(0, 0)
        Me.pnlType.Name = "pnlType"
        Me.pnlType.Size = New System.Drawing.Size(190, 531)
        Me.pnlType.TabIndex = 214
        '
        'pnlNumpad
        '
        Me.pnlNumpad.Controls.Add(Me.cmdClearAll)
        Me.pnlNumpad.Controls.Add(Me.pnlNumPad2)
        Me.pnlNumpad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNumpad.Location = New System.Drawing.Point(380, 0)
        Me.pnlNumpad.Name = "pnlNumpad"
        Me.pnlNumpad.Size = New System.Drawing.Size(200, 531)
        Me.pnlNumpad.TabIndex = 215
        '
        'pnlNumPad2
        '
        Me.pnlNumPad2.Controls.Add(Me.numPad)
        Me.pnlNumPad2.Location = New System.Drawing.Point(0, 0)
        Me.pnlNumPad2.Name = "pnlNumPad2"
        Me.pnlNumPad2.Size = New System.Drawing.Size(200, 350)
        Me.pnlNumPad2.TabIndex = 209
        '
        'ucSentencingPanel_Button
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.pnlNumpad)
        Me.Controls.Add(Me.pnlCode)
        Me.Controls.Add(Me.pnlType)
        Me.Name = "ucSentencingPanel_Button"
        Me.Size = New System.Drawing.Size(580, 531)
        Me.pnlCode.ResumeLayout(False)
        Me.pnlType.ResumeLayout(False)
        Me.pnlNumpad.ResumeLayout(False)
        Me.pnlNumPad2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents numPad As Touch.ucNumberPad
    Friend WithEvents lkpType As LookupPanel_Button
    Friend WithEvents lkpCode As LookupPanel_Button
    Friend WithEvents LookupPanel_Button1 As LookupPanel_Button
    Friend WithEvents lkpConditions As LookupPanel_Button
    Friend WithEvents pnlCode As System.Windows.Forms.Panel
    Private WithEvents cmdClearAll As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents pnlType As System.Windows.Forms.Panel
    Friend WithEvents pnlNumpad As System.Windows.Forms.Panel
    Friend WithEvents pnlNumPad2 As System.Windows.Forms.Panel

End Class
