<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(False)> _
Partial Class ucCaseFees
    Inherits DradaNo.FENRIZABaseCollectionUC


    'UserControl1 overrides dispose to clean up the component list.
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
        Me.picMoveDown = New System.Windows.Forms.PictureBox
        Me.picMoveUp = New System.Windows.Forms.PictureBox
        Me.pnlFees = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.pnlButtonContainer = New System.Windows.Forms.Panel
        Me.pnlDownArrow = New System.Windows.Forms.Panel
        Me.pnlUpArrow = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picMoveDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMoveUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlButtonContainer.SuspendLayout()
        Me.pnlDownArrow.SuspendLayout()
        Me.pnlUpArrow.SuspendLayout()
        Me.SuspendLayout()
        '
        'picMoveDown
        '
        Me.picMoveDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMoveDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMoveDown.Image = Global.FENRIZA.Court.InCourt.My.Resources.Resources.Arrow_Down
        Me.picMoveDown.Location = New System.Drawing.Point(0, 0)
        Me.picMoveDown.Name = "picMoveDown"
        Me.picMoveDown.Size = New System.Drawing.Size(170, 99)
        Me.picMoveDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMoveDown.TabIndex = 1
        Me.picMoveDown.TabStop = False
        '
        'picMoveUp
        '
        Me.picMoveUp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picMoveUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMoveUp.Image = Global.FENRIZA.Court.InCourt.My.Resources.Resources.Arrow_Up
        Me.picMoveUp.Location = New System.Drawing.Point(0, 0)
        Me.picMoveUp.Name = "picMoveUp"
        Me.picMoveUp.Size = New System.Drawing.Size(170, 79)
        Me.picMoveUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picMoveUp.TabIndex = 0
        Me.picMoveUp.TabStop = False
        '
        'pnlFees
        '
        Me.pnlFees.Location = New System.Drawing.Point(0, 79)
        Me.pnlFees.Name = "pnlFees"
        Me.pnlFees.Size = New System.Drawing.Size(170, 420)
        Me.pnlFees.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlButtonContainer, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 604)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'pnlButtonContainer
        '
        Me.pnlButtonContainer.Controls.Add(Me.pnlFees)
        Me.pnlButtonContainer.Controls.Add(Me.pnlDownArrow)
        Me.pnlButtonContainer.Controls.Add(Me.pnlUpArrow)
        Me.pnlButtonContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlButtonContainer.Location = New System.Drawing.Point(3, 3)
        Me.pnlButtonContainer.Name = "pnlButtonContainer"
        Me.pnlButtonContainer.Size = New System.Drawing.Size(170, 598)
        Me.pnlButtonContainer.TabIndex = 0
        '
        'pnlDownArrow
        '
        Me.pnlDownArrow.Controls.Add(Me.picMoveDown)
        Me.pnlDownArrow.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDownArrow.Location = New System.Drawing.Point(0, 499)
        Me.pnlDownArrow.Name = "pnlDownArrow"
        Me.pnlDownArrow.Size = New System.Drawing.Size(170, 99)
        Me.pnlDownArrow.TabIndex = 3
        '
        'pnlUpArrow
        '
        Me.pnlUpArrow.Controls.Add(Me.picMoveUp)
        Me.pnlUpArrow.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUpArrow.Location = New System.Drawing.Point(0, 0)
        Me.pnlUpArrow.Name = "pnlUpArrow"
        Me.pnlUpArrow.Size = New System.Drawing.Size(170, 79)
        Me.pnlUpArrow.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(179, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(840, 598)
        Me.Panel2.TabIndex = 1
        '
        'ucCaseFees
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ucCaseFees"
        Me.Size = New System.Drawing.Size(1022, 604)
        CType(Me.picMoveDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMoveUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlButtonContainer.ResumeLayout(False)
        Me.pnlDownArrow.ResumeLayout(False)
        Me.pnlUpArrow.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFees As System.Windows.Forms.Panel
    Friend WithEvents picMoveDown As System.Windows.Forms.PictureBox
    Friend WithEvents picMoveUp As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlButtonContainer As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlDownArrow As System.Windows.Forms.Panel
    Friend WithEvents pnlUpArrow As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
