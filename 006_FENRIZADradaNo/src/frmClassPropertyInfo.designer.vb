<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClassPropertyInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClassPropertyInfo))
        Me.ClassPropertyInfo = New FENRIZA.DradaNo.ucClassPropertyInfo()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnShowAudit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ClassPropertyInfo
        '
        Me.ClassPropertyInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClassPropertyInfo.Location = New System.Drawing.Point(0, 0)
        Me.ClassPropertyInfo.Name = "ClassPropertyInfo"
        Me.ClassPropertyInfo.SelectedField = ""
        Me.ClassPropertyInfo.SelectedObject = Nothing
        Me.ClassPropertyInfo.Size = New System.Drawing.Size(406, 179)
        Me.ClassPropertyInfo.SourceControl = Nothing
        Me.ClassPropertyInfo.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Location = New System.Drawing.Point(332, 185)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(62, 27)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Ok"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnShowAudit
        '
        Me.btnShowAudit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowAudit.Location = New System.Drawing.Point(238, 186)
        Me.btnShowAudit.Name = "btnShowAudit"
        Me.btnShowAudit.Size = New System.Drawing.Size(83, 25)
        Me.btnShowAudit.TabIndex = 2
        Me.btnShowAudit.Text = "Show Audit"
        Me.btnShowAudit.UseVisualStyleBackColor = True
        '
        'frmClassPropertyInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 215)
        Me.Controls.Add(Me.btnShowAudit)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ClassPropertyInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmClassPropertyInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Field Information"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ClassPropertyInfo As ucClassPropertyInfo
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnShowAudit As System.Windows.Forms.Button
End Class
