<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLookup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            LookupControl.ug.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLookup))
        Me.LookupControl = New FENRIZA.DradaNo.ucLookup()
        Me.SuspendLayout()
        '
        'LookupControl
        '
        Me.LookupControl.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.LookupControl.DataSource = Nothing
        Me.LookupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LookupControl.Location = New System.Drawing.Point(0, 0)
        Me.LookupControl.Name = "LookupControl"
        Me.LookupControl.ShowSearch = False
        Me.LookupControl.Size = New System.Drawing.Size(903, 495)
        Me.LookupControl.TabIndex = 0
        Me.LookupControl.ValueFieldName = ""
        '
        'frmLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 495)
        Me.Controls.Add(Me.LookupControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLookup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lookup Value"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents LookupControl As ucLookup

End Class
