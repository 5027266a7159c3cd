<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPartyLookup
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            DisposeMyStuff()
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucPartyLookup))
        Me.fgResults = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tabs = New System.Windows.Forms.TabControl()
        Me.tabResults = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.fgResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabs.SuspendLayout()
        Me.tabResults.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgResults
        '
        Me.fgResults.AutoGenerateColumns = False
        Me.fgResults.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.fgResults.ColumnInfo = resources.GetString("fgResults.ColumnInfo")
        Me.fgResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgResults.Location = New System.Drawing.Point(0, 0)
        Me.fgResults.Name = "fgResults"
        Me.fgResults.Rows.Count = 1
        Me.fgResults.Rows.DefaultSize = 17
        Me.fgResults.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgResults.Size = New System.Drawing.Size(755, 313)
        Me.fgResults.StyleInfo = resources.GetString("fgResults.StyleInfo")
        Me.fgResults.TabIndex = 0
        '
        'tabs
        '
        Me.tabs.Controls.Add(Me.tabResults)
        Me.tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabs.Location = New System.Drawing.Point(0, 0)
        Me.tabs.Name = "tabs"
        Me.tabs.SelectedIndex = 0
        Me.tabs.Size = New System.Drawing.Size(763, 339)
        Me.tabs.TabIndex = 2
        '
        'tabResults
        '
        Me.tabResults.BackColor = System.Drawing.Color.AliceBlue
        Me.tabResults.Controls.Add(Me.fgResults)
        Me.tabResults.Controls.Add(Me.PictureBox1)
        Me.tabResults.Location = New System.Drawing.Point(4, 22)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Size = New System.Drawing.Size(755, 313)
        Me.tabResults.TabIndex = 0
        Me.tabResults.Text = "Search Results"
        Me.tabResults.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.AliceBlue
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.flash_progress
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(755, 313)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'ucPartyLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.tabs)
        Me.Name = "ucPartyLookup"
        Me.Size = New System.Drawing.Size(763, 339)
        CType(Me.fgResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabs.ResumeLayout(False)
        Me.tabResults.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents tabs As TabControl
    Private WithEvents tabResults As TabPage
    Private WithEvents fgResults As C1.Win.C1FlexGrid.C1FlexGrid
    Private WithEvents PictureBox1 As PictureBox
End Class
