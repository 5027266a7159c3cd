<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyboardCustomize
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKeyboardCustomize))
        Me.lblCommands = New Infragistics.Win.Misc.UltraLabel
        Me.lblCategories = New Infragistics.Win.Misc.UltraLabel
        Me.grpCommands = New Infragistics.Win.Misc.UltraGroupBox
        Me.lstCategories = New System.Windows.Forms.ListBox
        Me.lstCommands = New System.Windows.Forms.ListBox
        Me.lblAssignedTo = New Infragistics.Win.Misc.UltraLabel
        Me.inboxControlStyler1 = New Infragistics.Win.AppStyling.Runtime.InboxControlStyler(Me.components)
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblLabel1 = New System.Windows.Forms.Label
        Me.txtPressShortcut = New System.Windows.Forms.TextBox
        Me.btnSet = New System.Windows.Forms.Button
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.grpDescription = New Infragistics.Win.Misc.UltraGroupBox
        Me.cmdClose = New Infragistics.Win.Misc.UltraButton
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdResetAll = New Infragistics.Win.Misc.UltraButton
        Me.grpShortcut = New Infragistics.Win.Misc.UltraGroupBox
        Me.coShortcut = New Infragistics.Win.UltraWinEditors.UltraComboEditor
        Me.cmdAssign = New Infragistics.Win.Misc.UltraButton
        Me.lblLabel2 = New System.Windows.Forms.Label
        CType(Me.grpCommands, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCommands.SuspendLayout()
        CType(Me.inboxControlStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDescription.SuspendLayout()
        CType(Me.grpShortcut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpShortcut.SuspendLayout()
        CType(Me.coShortcut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCommands
        '
        Appearance1.TextVAlignAsString = "Bottom"
        Me.lblCommands.Appearance = Appearance1
        Me.lblCommands.Location = New System.Drawing.Point(184, 24)
        Me.lblCommands.Name = "lblCommands"
        Me.lblCommands.Size = New System.Drawing.Size(184, 16)
        Me.lblCommands.TabIndex = 2
        Me.lblCommands.Text = "C&ommands:"
        '
        'lblCategories
        '
        Appearance2.TextVAlignAsString = "Bottom"
        Me.lblCategories.Appearance = Appearance2
        Me.lblCategories.Location = New System.Drawing.Point(16, 24)
        Me.lblCategories.Name = "lblCategories"
        Me.lblCategories.Size = New System.Drawing.Size(152, 16)
        Me.lblCategories.TabIndex = 0
        Me.lblCategories.Text = "&Categories:"
        '
        'grpCommands
        '
        Me.grpCommands.BorderStyle = CType(3, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.grpCommands.Controls.Add(Me.lblCategories)
        Me.grpCommands.Controls.Add(Me.lblCommands)
        Me.grpCommands.Controls.Add(Me.lstCategories)
        Me.grpCommands.Controls.Add(Me.lstCommands)
        Me.grpCommands.Location = New System.Drawing.Point(11, 3)
        Me.grpCommands.Name = "grpCommands"
        Me.grpCommands.Size = New System.Drawing.Size(376, 176)
        Me.grpCommands.TabIndex = 12
        Me.grpCommands.Text = "Specify a Command"
        '
        'lstCategories
        '
        Me.lstCategories.IntegralHeight = False
        Me.lstCategories.Location = New System.Drawing.Point(16, 42)
        Me.lstCategories.Name = "lstCategories"
        Me.lstCategories.Size = New System.Drawing.Size(150, 135)
        Me.lstCategories.Sorted = True
        Me.inboxControlStyler1.SetStyleSettings(Me.lstCategories, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.lstCategories.TabIndex = 1
        '
        'lstCommands
        '
        Me.lstCommands.Location = New System.Drawing.Point(184, 42)
        Me.lstCommands.Name = "lstCommands"
        Me.lstCommands.ScrollAlwaysVisible = True
        Me.lstCommands.Size = New System.Drawing.Size(188, 121)
        Me.lstCommands.Sorted = True
        Me.inboxControlStyler1.SetStyleSettings(Me.lstCommands, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.lstCommands.TabIndex = 3
        '
        'lblAssignedTo
        '
        Me.lblAssignedTo.Location = New System.Drawing.Point(16, 56)
        Me.lblAssignedTo.Name = "lblAssignedTo"
        Me.lblAssignedTo.Size = New System.Drawing.Size(352, 32)
        Me.lblAssignedTo.TabIndex = 1
        Me.lblAssignedTo.Text = "lblAssignedTo"
        '
        'inboxControlStyler1
        '
        Me.inboxControlStyler1.ApplyAppStyling = CType(1, Infragistics.Win.AppStyling.Runtime.ApplyAppStyling)
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(8, 24)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(365, 48)
        Me.inboxControlStyler1.SetStyleSettings(Me.lblDescription, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.lblDescription.TabIndex = 0
        '
        'lblLabel1
        '
        Me.lblLabel1.AutoSize = True
        Me.lblLabel1.Location = New System.Drawing.Point(204, 16)
        Me.lblLabel1.Name = "lblLabel1"
        Me.lblLabel1.Size = New System.Drawing.Size(102, 13)
        Me.inboxControlStyler1.SetStyleSettings(Me.lblLabel1, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.lblLabel1.TabIndex = 2
        Me.lblLabel1.Text = "Press Shortcut Keys"
        '
        'txtPressShortcut
        '
        Me.txtPressShortcut.BackColor = System.Drawing.Color.Beige
        Me.txtPressShortcut.Location = New System.Drawing.Point(207, 32)
        Me.txtPressShortcut.Name = "txtPressShortcut"
        Me.txtPressShortcut.ReadOnly = True
        Me.txtPressShortcut.Size = New System.Drawing.Size(121, 20)
        Me.inboxControlStyler1.SetStyleSettings(Me.txtPressShortcut, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.txtPressShortcut.TabIndex = 3
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(334, 32)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(38, 20)
        Me.inboxControlStyler1.SetStyleSettings(Me.btnSet, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.btnSet.TabIndex = 4
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(195, 185)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Size = New System.Drawing.Size(184, 20)
        Me.inboxControlStyler1.SetStyleSettings(Me.txtNumber, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.txtNumber.TabIndex = 4
        Me.txtNumber.Visible = False
        '
        'grpDescription
        '
        Me.grpDescription.BorderStyle = CType(3, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.grpDescription.Controls.Add(Me.lblDescription)
        Me.grpDescription.Location = New System.Drawing.Point(11, 291)
        Me.grpDescription.Name = "grpDescription"
        Me.grpDescription.Size = New System.Drawing.Size(376, 80)
        Me.grpDescription.TabIndex = 14
        Me.grpDescription.Text = "Description"
        Me.grpDescription.ViewStyle = CType(5, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(304, 384)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 22)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "Close"
        '
        'imageList1
        '
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'cmdResetAll
        '
        Me.cmdResetAll.Location = New System.Drawing.Point(208, 384)
        Me.cmdResetAll.Name = "cmdResetAll"
        Me.cmdResetAll.Size = New System.Drawing.Size(87, 22)
        Me.cmdResetAll.TabIndex = 17
        Me.cmdResetAll.Text = "Re&set All..."
        '
        'grpShortcut
        '
        Me.grpShortcut.BorderStyle = CType(3, Infragistics.Win.Misc.GroupBoxBorderStyle)
        Me.grpShortcut.Controls.Add(Me.btnSet)
        Me.grpShortcut.Controls.Add(Me.txtPressShortcut)
        Me.grpShortcut.Controls.Add(Me.lblLabel1)
        Me.grpShortcut.Controls.Add(Me.lblAssignedTo)
        Me.grpShortcut.Controls.Add(Me.coShortcut)
        Me.grpShortcut.Location = New System.Drawing.Point(11, 195)
        Me.grpShortcut.Name = "grpShortcut"
        Me.grpShortcut.Size = New System.Drawing.Size(380, 88)
        Me.grpShortcut.TabIndex = 13
        Me.grpShortcut.Text = "Specify a Shortcut"
        '
        'coShortcut
        '
        Me.coShortcut.AlwaysInEditMode = True
        Me.coShortcut.DropDownStyle = CType(1, Infragistics.Win.DropDownStyle)
        Me.coShortcut.Enabled = False
        Me.coShortcut.Location = New System.Drawing.Point(16, 29)
        Me.coShortcut.Name = "coShortcut"
        Me.coShortcut.Size = New System.Drawing.Size(182, 21)
        Me.coShortcut.TabIndex = 0
        '
        'cmdAssign
        '
        Me.cmdAssign.Enabled = False
        Me.cmdAssign.Location = New System.Drawing.Point(15, 384)
        Me.cmdAssign.Name = "cmdAssign"
        Me.cmdAssign.Size = New System.Drawing.Size(86, 22)
        Me.cmdAssign.TabIndex = 15
        Me.cmdAssign.Text = "&Assign"
        '
        'lblLabel2
        '
        Me.lblLabel2.AutoSize = True
        Me.lblLabel2.Location = New System.Drawing.Point(19, 412)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(324, 13)
        Me.inboxControlStyler1.SetStyleSettings(Me.lblLabel2, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.lblLabel2.TabIndex = 19
        Me.lblLabel2.Text = "Note: This Changes Keyboard Assignments for all users systemwide"
        '
        'frmKeyboardCustomize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 434)
        Me.Controls.Add(Me.lblLabel2)
        Me.Controls.Add(Me.txtNumber)
        Me.Controls.Add(Me.grpCommands)
        Me.Controls.Add(Me.grpDescription)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdResetAll)
        Me.Controls.Add(Me.grpShortcut)
        Me.Controls.Add(Me.cmdAssign)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKeyboardCustomize"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.inboxControlStyler1.SetStyleSettings(Me, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings("", Infragistics.Win.DefaultableBoolean.Default))
        Me.Text = "Customize Court Keyboard Shortcuts"
        CType(Me.grpCommands, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCommands.ResumeLayout(False)
        CType(Me.inboxControlStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDescription.ResumeLayout(False)
        CType(Me.grpShortcut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpShortcut.ResumeLayout(False)
        Me.grpShortcut.PerformLayout()
        CType(Me.coShortcut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents lblCommands As Infragistics.Win.Misc.UltraLabel
    Private WithEvents lblCategories As Infragistics.Win.Misc.UltraLabel
    Private WithEvents grpCommands As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents lstCategories As System.Windows.Forms.ListBox
    Private WithEvents inboxControlStyler1 As Infragistics.Win.AppStyling.Runtime.InboxControlStyler
    Private WithEvents lstCommands As System.Windows.Forms.ListBox
    Private WithEvents lblAssignedTo As Infragistics.Win.Misc.UltraLabel
    Private WithEvents grpDescription As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents lblDescription As System.Windows.Forms.Label
    Private WithEvents cmdClose As Infragistics.Win.Misc.UltraButton
    Private WithEvents imageList1 As System.Windows.Forms.ImageList
    Private WithEvents cmdResetAll As Infragistics.Win.Misc.UltraButton
    Private WithEvents grpShortcut As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents coShortcut As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Private WithEvents cmdAssign As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtPressShortcut As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel1 As System.Windows.Forms.Label
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblLabel2 As System.Windows.Forms.Label

End Class
