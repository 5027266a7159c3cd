<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial MustInherit Class FENRIZADateBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If _messageFilter IsNot Nothing Then
                Application.RemoveMessageFilter(_messageFilter)
                _messageFilter.Dispose()
            End If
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
        Me.dtpDate = New FENRIZA.Shared.NullableDateTimePicker()
        Me.txtDate = New FENRIZA.DradaNo.FENRIZATextBox()
        Me.SuspendLayout()
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = ""
        Me.dtpDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(0, 0)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(136, 20)
        Me.dtpDate.TabIndex = 0
        Me.dtpDate.TabStop = False
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.FieldType = FENRIZA.DradaNo.FENRIZATextBox._FieldType.DATE_
        Me.txtDate.Location = New System.Drawing.Point(0, 0)
        Me.txtDate.Mask = "##S##S####"
        Me.txtDate.Multiline = True
        Me.txtDate.WordWrap = False
        Me.txtDate.Name = "txtDate"
        Me.txtDate.SelTxtOnEnter = FENRIZA.DradaNo.FENRIZATextBox.SelectTxt.Always
        Me.txtDate.SetFormatString = "MM/dd/yyyy"
        Me.txtDate.Size = New System.Drawing.Size(120, 20)
        Me.txtDate.TabIndex = 1
        '
        'FENRIZADateBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.dtpDate)
        Me.Name = "FENRIZADateBox"
        Me.Size = New System.Drawing.Size(136, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected Friend WithEvents dtpDate As FENRIZA.Shared.NullableDateTimePicker
    Protected Friend WithEvents txtDate As FENRIZA.DradaNo.FENRIZATextBox

End Class
