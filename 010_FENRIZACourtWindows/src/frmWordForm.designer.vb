<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWordForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWordForm))
        Me.fgDocuments = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SelectAllCheckbox = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.fgDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'fgDocuments
        '
        Me.fgDocuments.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgDocuments.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgDocuments.ColumnInfo = "1,0,0,0,0,85,Columns:0{Style:""DataType:System.Boolean;TextAlign:LeftCenter;Image" & _
    "Align:CenterCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgDocuments.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgDocuments.ExtendLastCol = True
        Me.fgDocuments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgDocuments.Location = New System.Drawing.Point(0, 24)
        Me.fgDocuments.Name = "fgDocuments"
        Me.fgDocuments.Rows.Count = 1
        Me.fgDocuments.Rows.DefaultSize = 19
        Me.fgDocuments.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgDocuments.Size = New System.Drawing.Size(894, 129)
        Me.fgDocuments.StyleInfo = resources.GetString("fgDocuments.StyleInfo")
        Me.fgDocuments.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.fgDocuments)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(894, 153)
        Me.Panel1.TabIndex = 7
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.SelectAllCheckbox)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(894, 24)
        Me.Panel3.TabIndex = 7
        '
        'SelectAllCheckbox
        '
        Me.SelectAllCheckbox.AutoSize = True
        Me.SelectAllCheckbox.Location = New System.Drawing.Point(11, 4)
        Me.SelectAllCheckbox.Name = "SelectAllCheckbox"
        Me.SelectAllCheckbox.Size = New System.Drawing.Size(70, 17)
        Me.SelectAllCheckbox.TabIndex = 0
        Me.SelectAllCheckbox.Text = "Select All"
        Me.SelectAllCheckbox.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 153)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(894, 900)
        Me.Panel2.TabIndex = 8
        '
        'frmWordForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(894, 1053)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWordForm"
        Me.Text = "Document Template"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.fgDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fgDocuments As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents SelectAllCheckbox As System.Windows.Forms.CheckBox
End Class
