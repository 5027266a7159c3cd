<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSplitAmount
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
        Me.components = New System.ComponentModel.Container
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.lblIndex = New System.Windows.Forms.Label
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.lblAmountAvailable = New System.Windows.Forms.Label
        Me.btnSelectAddress = New System.Windows.Forms.Button
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.lblZip = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.lblCity = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.lblAddress1 = New System.Windows.Forms.Label
        Me.btnSearchParty = New System.Windows.Forms.Button
        Me.txtCheckName = New System.Windows.Forms.TextBox
        Me.lblCheckName = New System.Windows.Forms.Label
        Me.txtSplitAmount = New System.Windows.Forms.TextBox
        Me.lblSplitAmount = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.lblIndex)
        Me.pnlBase.Controls.Add(Me.Splitter1)
        Me.pnlBase.Controls.Add(Me.lblAmountAvailable)
        Me.pnlBase.Controls.Add(Me.btnSelectAddress)
        Me.pnlBase.Controls.Add(Me.txtZip)
        Me.pnlBase.Controls.Add(Me.lblZip)
        Me.pnlBase.Controls.Add(Me.txtCity)
        Me.pnlBase.Controls.Add(Me.lblCity)
        Me.pnlBase.Controls.Add(Me.txtState)
        Me.pnlBase.Controls.Add(Me.lblState)
        Me.pnlBase.Controls.Add(Me.txtAddress2)
        Me.pnlBase.Controls.Add(Me.lblAddress2)
        Me.pnlBase.Controls.Add(Me.txtAddress1)
        Me.pnlBase.Controls.Add(Me.lblAddress1)
        Me.pnlBase.Controls.Add(Me.btnSearchParty)
        Me.pnlBase.Controls.Add(Me.txtCheckName)
        Me.pnlBase.Controls.Add(Me.lblCheckName)
        Me.pnlBase.Controls.Add(Me.txtSplitAmount)
        Me.pnlBase.Controls.Add(Me.lblSplitAmount)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(414, 236)
        Me.pnlBase.TabIndex = 0
        '
        'lblIndex
        '
        Me.lblIndex.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIndex.AutoSize = True
        Me.lblIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndex.ForeColor = System.Drawing.Color.SeaGreen
        Me.lblIndex.Location = New System.Drawing.Point(338, 142)
        Me.lblIndex.Name = "lblIndex"
        Me.lblIndex.Size = New System.Drawing.Size(39, 42)
        Me.lblIndex.TabIndex = 24
        Me.lblIndex.Text = "1"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 236)
        Me.Splitter1.TabIndex = 23
        Me.Splitter1.TabStop = False
        '
        'lblAmountAvailable
        '
        Me.lblAmountAvailable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAmountAvailable.AutoSize = True
        Me.lblAmountAvailable.ForeColor = System.Drawing.Color.Red
        Me.lblAmountAvailable.Location = New System.Drawing.Point(195, 17)
        Me.lblAmountAvailable.Name = "lblAmountAvailable"
        Me.lblAmountAvailable.Size = New System.Drawing.Size(80, 13)
        Me.lblAmountAvailable.TabIndex = 19
        Me.lblAmountAvailable.Text = "$0.00 Available"
        '
        'btnSelectAddress
        '
        Me.btnSelectAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelectAddress.Location = New System.Drawing.Point(319, 78)
        Me.btnSelectAddress.Name = "btnSelectAddress"
        Me.btnSelectAddress.Size = New System.Drawing.Size(75, 51)
        Me.btnSelectAddress.TabIndex = 16
        Me.btnSelectAddress.Text = "Select Address"
        Me.btnSelectAddress.UseVisualStyleBackColor = True
        '
        'txtZip
        '
        Me.txtZip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtZip.Location = New System.Drawing.Point(96, 204)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(49, 20)
        Me.txtZip.TabIndex = 8
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.ForeColor = System.Drawing.Color.Red
        Me.lblZip.Location = New System.Drawing.Point(18, 207)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(25, 13)
        Me.lblZip.TabIndex = 13
        Me.lblZip.Text = "Zip:"
        '
        'txtCity
        '
        Me.txtCity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCity.Location = New System.Drawing.Point(96, 142)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(187, 20)
        Me.txtCity.TabIndex = 6
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.ForeColor = System.Drawing.Color.Red
        Me.lblCity.Location = New System.Drawing.Point(18, 145)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(27, 13)
        Me.lblCity.TabIndex = 11
        Me.lblCity.Text = "City:"
        '
        'txtState
        '
        Me.txtState.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtState.Location = New System.Drawing.Point(96, 173)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(49, 20)
        Me.txtState.TabIndex = 7
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.ForeColor = System.Drawing.Color.Red
        Me.lblState.Location = New System.Drawing.Point(18, 176)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(35, 13)
        Me.lblState.TabIndex = 9
        Me.lblState.Text = "State:"
        '
        'txtAddress2
        '
        Me.txtAddress2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress2.Location = New System.Drawing.Point(96, 113)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(187, 20)
        Me.txtAddress2.TabIndex = 5
        '
        'lblAddress2
        '
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.ForeColor = System.Drawing.Color.Red
        Me.lblAddress2.Location = New System.Drawing.Point(18, 116)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(54, 13)
        Me.lblAddress2.TabIndex = 7
        Me.lblAddress2.Text = "Address2:"
        '
        'txtAddress1
        '
        Me.txtAddress1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress1.Location = New System.Drawing.Point(96, 80)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(187, 20)
        Me.txtAddress1.TabIndex = 4
        '
        'lblAddress1
        '
        Me.lblAddress1.AutoSize = True
        Me.lblAddress1.ForeColor = System.Drawing.Color.Red
        Me.lblAddress1.Location = New System.Drawing.Point(18, 83)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(54, 13)
        Me.lblAddress1.TabIndex = 5
        Me.lblAddress1.Text = "Address1:"
        '
        'btnSearchParty
        '
        Me.btnSearchParty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearchParty.Location = New System.Drawing.Point(319, 45)
        Me.btnSearchParty.Name = "btnSearchParty"
        Me.btnSearchParty.Size = New System.Drawing.Size(75, 23)
        Me.btnSearchParty.TabIndex = 15
        Me.btnSearchParty.Text = "Search"
        Me.btnSearchParty.UseVisualStyleBackColor = True
        '
        'txtCheckName
        '
        Me.txtCheckName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCheckName.Location = New System.Drawing.Point(96, 47)
        Me.txtCheckName.Name = "txtCheckName"
        Me.txtCheckName.Size = New System.Drawing.Size(187, 20)
        Me.txtCheckName.TabIndex = 2
        '
        'lblCheckName
        '
        Me.lblCheckName.AutoSize = True
        Me.lblCheckName.ForeColor = System.Drawing.Color.Red
        Me.lblCheckName.Location = New System.Drawing.Point(18, 50)
        Me.lblCheckName.Name = "lblCheckName"
        Me.lblCheckName.Size = New System.Drawing.Size(38, 13)
        Me.lblCheckName.TabIndex = 2
        Me.lblCheckName.Text = "Name:"
        '
        'txtSplitAmount
        '
        Me.txtSplitAmount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSplitAmount.Location = New System.Drawing.Point(96, 14)
        Me.txtSplitAmount.Name = "txtSplitAmount"
        Me.txtSplitAmount.Size = New System.Drawing.Size(69, 20)
        Me.txtSplitAmount.TabIndex = 1
        '
        'lblSplitAmount
        '
        Me.lblSplitAmount.AutoSize = True
        Me.lblSplitAmount.ForeColor = System.Drawing.Color.Red
        Me.lblSplitAmount.Location = New System.Drawing.Point(18, 17)
        Me.lblSplitAmount.Name = "lblSplitAmount"
        Me.lblSplitAmount.Size = New System.Drawing.Size(66, 13)
        Me.lblSplitAmount.TabIndex = 0
        Me.lblSplitAmount.Text = "Split Amount"
        '
        'ucSplitAmount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucSplitAmount"
        Me.Size = New System.Drawing.Size(414, 236)
        Me.pnlBase.ResumeLayout(False)
        Me.pnlBase.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents txtCheckName As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckName As System.Windows.Forms.Label
    Friend WithEvents txtSplitAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblSplitAmount As System.Windows.Forms.Label
    Friend WithEvents btnSelectAddress As System.Windows.Forms.Button
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress1 As System.Windows.Forms.Label
    Friend WithEvents btnSearchParty As System.Windows.Forms.Button
    Friend WithEvents lblAmountAvailable As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lblIndex As System.Windows.Forms.Label

End Class
