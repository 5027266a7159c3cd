<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucValidationEditor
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
        Dim ugbText_Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ugbDeatils_Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ugbProps_Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ugbValidations_Appearance As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.pnlValidationType = New System.Windows.Forms.Panel()
        Me.ugbText = New Infragistics.Win.Misc.UltraGroupBox()
        Me.splitMainHorizontal = New System.Windows.Forms.Splitter()
        Me.pnlValidationInfo = New System.Windows.Forms.Panel()
        Me.ugbDeatils = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.cboLevel = New System.Windows.Forms.ComboBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.splitvertical = New System.Windows.Forms.Splitter()
        Me.pnlSideBar = New System.Windows.Forms.Panel()
        Me.pnlProperties = New System.Windows.Forms.Panel()
        Me.ugbProps = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtProperties = New System.Windows.Forms.TextBox()
        Me.splitHorizontalSideBar = New System.Windows.Forms.Splitter()
        Me.pnlValidations = New System.Windows.Forms.Panel()
        Me.ugbValidations = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lvValidations = New System.Windows.Forms.ListBox()
        Me.btnSave = New System.Windows.Forms.PictureBox()
        Me.btnDelete = New System.Windows.Forms.PictureBox()
        Me.btnAdd = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnTest = New System.Windows.Forms.PictureBox()
        Me.pnlBase.SuspendLayout()
        Me.pnlValidationType.SuspendLayout()
        CType(Me.ugbText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlValidationInfo.SuspendLayout()
        CType(Me.ugbDeatils, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbDeatils.SuspendLayout()
        Me.pnlSideBar.SuspendLayout()
        Me.pnlProperties.SuspendLayout()
        CType(Me.ugbProps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbProps.SuspendLayout()
        Me.pnlValidations.SuspendLayout()
        CType(Me.ugbValidations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbValidations.SuspendLayout()
        CType(Me.btnSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnTest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.pnlValidationType)
        Me.pnlBase.Controls.Add(Me.splitMainHorizontal)
        Me.pnlBase.Controls.Add(Me.pnlValidationInfo)
        Me.pnlBase.Controls.Add(Me.splitvertical)
        Me.pnlBase.Controls.Add(Me.pnlSideBar)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1000, 700)
        Me.pnlBase.TabIndex = 0
        '
        'pnlValidationType
        '
        Me.pnlValidationType.Controls.Add(Me.ugbText)
        Me.pnlValidationType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlValidationType.Location = New System.Drawing.Point(167, 104)
        Me.pnlValidationType.Name = "pnlValidationType"
        Me.pnlValidationType.Size = New System.Drawing.Size(833, 596)
        Me.pnlValidationType.TabIndex = 4
        '
        'ugbText
        '
        Me.ugbText.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.DottedSoft
        Me.ugbText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbText.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ugbText_Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        ugbText_Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        ugbText_Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        ugbText_Appearance.FontData.BoldAsString = "True"
        ugbText_Appearance.FontData.SizeInPoints = 8.0!
        ugbText_Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        ugbText_Appearance.ImageHAlign = Infragistics.Win.HAlign.Left
        ugbText_Appearance.TextHAlignAsString = "Left"
        Me.ugbText.HeaderAppearance = ugbText_Appearance
        Me.ugbText.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbText.Location = New System.Drawing.Point(0, 0)
        Me.ugbText.Name = "ugbText"
        Me.ugbText.Size = New System.Drawing.Size(833, 596)
        Me.ugbText.TabIndex = 2
        Me.ugbText.Text = "Validation Text"
        '
        'splitMainHorizontal
        '
        Me.splitMainHorizontal.Dock = System.Windows.Forms.DockStyle.Top
        Me.splitMainHorizontal.Location = New System.Drawing.Point(167, 101)
        Me.splitMainHorizontal.Name = "splitMainHorizontal"
        Me.splitMainHorizontal.Size = New System.Drawing.Size(833, 3)
        Me.splitMainHorizontal.TabIndex = 3
        Me.splitMainHorizontal.TabStop = False
        '
        'pnlValidationInfo
        '
        Me.pnlValidationInfo.Controls.Add(Me.ugbDeatils)
        Me.pnlValidationInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlValidationInfo.Location = New System.Drawing.Point(167, 0)
        Me.pnlValidationInfo.Name = "pnlValidationInfo"
        Me.pnlValidationInfo.Size = New System.Drawing.Size(833, 101)
        Me.pnlValidationInfo.TabIndex = 2
        '
        'ugbDeatils
        '
        Me.ugbDeatils.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.DottedSoft
        Me.ugbDeatils.Controls.Add(Me.cboType)
        Me.ugbDeatils.Controls.Add(Me.cboLevel)
        Me.ugbDeatils.Controls.Add(Me.txtMessage)
        Me.ugbDeatils.Controls.Add(Me.Label3)
        Me.ugbDeatils.Controls.Add(Me.Label2)
        Me.ugbDeatils.Controls.Add(Me.Label1)
        Me.ugbDeatils.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbDeatils.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ugbDeatils_Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        ugbDeatils_Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        ugbDeatils_Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        ugbDeatils_Appearance.FontData.BoldAsString = "True"
        ugbDeatils_Appearance.FontData.SizeInPoints = 8.0!
        ugbDeatils_Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        ugbDeatils_Appearance.ImageHAlign = Infragistics.Win.HAlign.Left
        ugbDeatils_Appearance.TextHAlignAsString = "Left"
        Me.ugbDeatils.HeaderAppearance = ugbDeatils_Appearance
        Me.ugbDeatils.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbDeatils.Location = New System.Drawing.Point(0, 0)
        Me.ugbDeatils.Name = "ugbDeatils"
        Me.ugbDeatils.Size = New System.Drawing.Size(833, 101)
        Me.ugbDeatils.TabIndex = 2
        Me.ugbDeatils.Text = "Validation Details"
        '
        'cboType
        '
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(67, 56)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(121, 21)
        Me.cboType.TabIndex = 5
        '
        'cboLevel
        '
        Me.cboLevel.FormattingEnabled = True
        Me.cboLevel.Items.AddRange(New Object() {"Warning", "Error"})
        Me.cboLevel.Location = New System.Drawing.Point(67, 29)
        Me.cboLevel.Name = "cboLevel"
        Me.cboLevel.Size = New System.Drawing.Size(121, 21)
        Me.cboLevel.TabIndex = 4
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(332, 32)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(482, 44)
        Me.txtMessage.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(253, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Failure Text"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Type"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Level"
        '
        'splitvertical
        '
        Me.splitvertical.Location = New System.Drawing.Point(164, 0)
        Me.splitvertical.Name = "splitvertical"
        Me.splitvertical.Size = New System.Drawing.Size(3, 700)
        Me.splitvertical.TabIndex = 1
        Me.splitvertical.TabStop = False
        '
        'pnlSideBar
        '
        Me.pnlSideBar.Controls.Add(Me.pnlProperties)
        Me.pnlSideBar.Controls.Add(Me.splitHorizontalSideBar)
        Me.pnlSideBar.Controls.Add(Me.pnlValidations)
        Me.pnlSideBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSideBar.Location = New System.Drawing.Point(0, 0)
        Me.pnlSideBar.Name = "pnlSideBar"
        Me.pnlSideBar.Size = New System.Drawing.Size(164, 700)
        Me.pnlSideBar.TabIndex = 0
        '
        'pnlProperties
        '
        Me.pnlProperties.Controls.Add(Me.ugbProps)
        Me.pnlProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProperties.Location = New System.Drawing.Point(0, 319)
        Me.pnlProperties.Name = "pnlProperties"
        Me.pnlProperties.Size = New System.Drawing.Size(164, 381)
        Me.pnlProperties.TabIndex = 2
        '
        'ugbProps
        '
        Me.ugbProps.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.DottedSoft
        Me.ugbProps.Controls.Add(Me.txtProperties)
        Me.ugbProps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbProps.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ugbProps_Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        ugbProps_Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        ugbProps_Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        ugbProps_Appearance.FontData.BoldAsString = "True"
        ugbProps_Appearance.FontData.SizeInPoints = 8.0!
        ugbProps_Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        ugbProps_Appearance.ImageHAlign = Infragistics.Win.HAlign.Left
        ugbProps_Appearance.TextHAlignAsString = "Left"
        Me.ugbProps.HeaderAppearance = ugbProps_Appearance
        Me.ugbProps.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbProps.Location = New System.Drawing.Point(0, 0)
        Me.ugbProps.Name = "ugbProps"
        Me.ugbProps.Size = New System.Drawing.Size(164, 381)
        Me.ugbProps.TabIndex = 2
        Me.ugbProps.Text = "Available Properties"
        '
        'txtProperties
        '
        Me.txtProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProperties.Location = New System.Drawing.Point(1, 19)
        Me.txtProperties.Multiline = True
        Me.txtProperties.Name = "txtProperties"
        Me.txtProperties.Size = New System.Drawing.Size(162, 361)
        Me.txtProperties.TabIndex = 4
        '
        'splitHorizontalSideBar
        '
        Me.splitHorizontalSideBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.splitHorizontalSideBar.Location = New System.Drawing.Point(0, 316)
        Me.splitHorizontalSideBar.Name = "splitHorizontalSideBar"
        Me.splitHorizontalSideBar.Size = New System.Drawing.Size(164, 3)
        Me.splitHorizontalSideBar.TabIndex = 1
        Me.splitHorizontalSideBar.TabStop = False
        '
        'pnlValidations
        '
        Me.pnlValidations.Controls.Add(Me.ugbValidations)
        Me.pnlValidations.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlValidations.Location = New System.Drawing.Point(0, 0)
        Me.pnlValidations.Name = "pnlValidations"
        Me.pnlValidations.Size = New System.Drawing.Size(164, 316)
        Me.pnlValidations.TabIndex = 0
        '
        'ugbValidations
        '
        Me.ugbValidations.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.DottedSoft
        Me.ugbValidations.Controls.Add(Me.btnTest)
        Me.ugbValidations.Controls.Add(Me.lvValidations)
        Me.ugbValidations.Controls.Add(Me.btnSave)
        Me.ugbValidations.Controls.Add(Me.btnDelete)
        Me.ugbValidations.Controls.Add(Me.btnAdd)
        Me.ugbValidations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugbValidations.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ugbValidations_Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        ugbValidations_Appearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        ugbValidations_Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.GlassTop37
        ugbValidations_Appearance.FontData.BoldAsString = "True"
        ugbValidations_Appearance.FontData.SizeInPoints = 8.0!
        ugbValidations_Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(139, Byte), Integer))
        ugbValidations_Appearance.ImageHAlign = Infragistics.Win.HAlign.Left
        ugbValidations_Appearance.TextHAlignAsString = "Left"
        Me.ugbValidations.HeaderAppearance = ugbValidations_Appearance
        Me.ugbValidations.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.ugbValidations.Location = New System.Drawing.Point(0, 0)
        Me.ugbValidations.Name = "ugbValidations"
        Me.ugbValidations.Size = New System.Drawing.Size(164, 316)
        Me.ugbValidations.TabIndex = 1
        Me.ugbValidations.Text = "Validations"
        '
        'lvValidations
        '
        Me.lvValidations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvValidations.FormattingEnabled = True
        Me.lvValidations.Location = New System.Drawing.Point(1, 19)
        Me.lvValidations.Name = "lvValidations"
        Me.lvValidations.Size = New System.Drawing.Size(162, 296)
        Me.lvValidations.TabIndex = 4
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.Data_green
        Me.btnSave.Location = New System.Drawing.Point(118, 2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(16, 16)
        Me.btnSave.TabIndex = 3
        Me.btnSave.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnSave, "Save")
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.Delete_16
        Me.btnDelete.Location = New System.Drawing.Point(97, 2)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(16, 16)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Delete")
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.Resources.Add_16
        Me.btnAdd.Location = New System.Drawing.Point(75, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(16, 16)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnAdd, "Add")
        '
        'btnTest
        '
        Me.btnTest.Image = My.Resources.Resources.Tools_16
        Me.btnTest.Location = New System.Drawing.Point(140, 2)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(16, 16)
        Me.btnTest.TabIndex = 5
        Me.btnTest.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnTest, "Test")
        '
        'ucValidationEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucValidationEditor"
        Me.Size = New System.Drawing.Size(1000, 700)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlValidationType.ResumeLayout(False)
        CType(Me.ugbText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlValidationInfo.ResumeLayout(False)
        CType(Me.ugbDeatils, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbDeatils.ResumeLayout(False)
        Me.ugbDeatils.PerformLayout()
        Me.pnlSideBar.ResumeLayout(False)
        Me.pnlProperties.ResumeLayout(False)
        CType(Me.ugbProps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbProps.ResumeLayout(False)
        Me.ugbProps.PerformLayout()
        Me.pnlValidations.ResumeLayout(False)
        CType(Me.ugbValidations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbValidations.ResumeLayout(False)
        CType(Me.btnSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnTest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlValidationType As System.Windows.Forms.Panel
    Friend WithEvents splitMainHorizontal As System.Windows.Forms.Splitter
    Friend WithEvents pnlValidationInfo As System.Windows.Forms.Panel
    Friend WithEvents splitvertical As System.Windows.Forms.Splitter
    Friend WithEvents pnlSideBar As System.Windows.Forms.Panel
    Friend WithEvents pnlProperties As System.Windows.Forms.Panel
    Friend WithEvents splitHorizontalSideBar As System.Windows.Forms.Splitter
    Friend WithEvents pnlValidations As System.Windows.Forms.Panel
    Friend WithEvents ugbText As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ugbDeatils As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboLevel As System.Windows.Forms.ComboBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ugbProps As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents ugbValidations As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtProperties As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.PictureBox
    Friend WithEvents btnAdd As System.Windows.Forms.PictureBox
    Friend WithEvents btnSave As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lvValidations As System.Windows.Forms.ListBox
    Friend WithEvents btnTest As System.Windows.Forms.PictureBox

End Class
