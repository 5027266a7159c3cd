<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelatedCase
    Inherits FENRIZA.DradaNo.FENRIZAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fgRelated = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.CaseNumberColumnHeader = New System.Windows.Forms.Label
        Me.ChargeColumnHeader = New System.Windows.Forms.Label
        Me.CaseStatusColumnHeader = New System.Windows.Forms.Label
        Me.PartyNameColumnHeader = New System.Windows.Forms.Label
        Me.RelationshipColumnHeader = New System.Windows.Forms.Label
        Me.AlertsColumnHeader = New System.Windows.Forms.Label
        CType(Me.fgRelated, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fgRelated
        '
        Me.fgRelated.AllowEditing = False
        Me.fgRelated.ColumnInfo = "10,0,0,0,0,85,Columns:"
        Me.fgRelated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgRelated.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.fgRelated.ExtendLastCol = True
        Me.fgRelated.Location = New System.Drawing.Point(0, 0)
        Me.fgRelated.Name = "fgRelated"
        Me.fgRelated.Rows.DefaultSize = 17
        Me.fgRelated.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgRelated.Size = New System.Drawing.Size(551, 303)
        Me.fgRelated.TabIndex = 0
        '
        'CaseNumberColumnHeader
        '
        Me.CaseNumberColumnHeader.AutoSize = True
        Me.CaseNumberColumnHeader.Location = New System.Drawing.Point(12, 171)
        Me.CaseNumberColumnHeader.Name = "CaseNumberColumnHeader"
        Me.CaseNumberColumnHeader.Size = New System.Drawing.Size(71, 13)
        Me.CaseNumberColumnHeader.TabIndex = 1
        Me.CaseNumberColumnHeader.Text = "Case Number"
        Me.CaseNumberColumnHeader.Visible = False
        '
        'ChargeColumnHeader
        '
        Me.ChargeColumnHeader.AutoSize = True
        Me.ChargeColumnHeader.Location = New System.Drawing.Point(12, 195)
        Me.ChargeColumnHeader.Name = "ChargeColumnHeader"
        Me.ChargeColumnHeader.Size = New System.Drawing.Size(41, 13)
        Me.ChargeColumnHeader.TabIndex = 2
        Me.ChargeColumnHeader.Text = "Charge"
        Me.ChargeColumnHeader.Visible = False
        '
        'CaseStatusColumnHeader
        '
        Me.CaseStatusColumnHeader.AutoSize = True
        Me.CaseStatusColumnHeader.Location = New System.Drawing.Point(12, 221)
        Me.CaseStatusColumnHeader.Name = "CaseStatusColumnHeader"
        Me.CaseStatusColumnHeader.Size = New System.Drawing.Size(64, 13)
        Me.CaseStatusColumnHeader.TabIndex = 3
        Me.CaseStatusColumnHeader.Text = "Case Status"
        Me.CaseStatusColumnHeader.Visible = False
        '
        'PartyNameColumnHeader
        '
        Me.PartyNameColumnHeader.AutoSize = True
        Me.PartyNameColumnHeader.Location = New System.Drawing.Point(12, 246)
        Me.PartyNameColumnHeader.Name = "PartyNameColumnHeader"
        Me.PartyNameColumnHeader.Size = New System.Drawing.Size(62, 13)
        Me.PartyNameColumnHeader.TabIndex = 4
        Me.PartyNameColumnHeader.Text = "Party Name"
        Me.PartyNameColumnHeader.Visible = False
        '
        'RelationshipColumnHeader
        '
        Me.RelationshipColumnHeader.AutoSize = True
        Me.RelationshipColumnHeader.Location = New System.Drawing.Point(12, 268)
        Me.RelationshipColumnHeader.Name = "RelationshipColumnHeader"
        Me.RelationshipColumnHeader.Size = New System.Drawing.Size(46, 13)
        Me.RelationshipColumnHeader.TabIndex = 5
        Me.RelationshipColumnHeader.Text = "Relation"
        Me.RelationshipColumnHeader.Visible = False
        '
        'AlertsColumnHeader
        '
        Me.AlertsColumnHeader.AutoSize = True
        Me.AlertsColumnHeader.Location = New System.Drawing.Point(12, 290)
        Me.AlertsColumnHeader.Name = "AlertsColumnHeader"
        Me.AlertsColumnHeader.Size = New System.Drawing.Size(33, 13)
        Me.AlertsColumnHeader.TabIndex = 6
        Me.AlertsColumnHeader.Text = "Alerts"
        Me.AlertsColumnHeader.Visible = False
        '
        'frmRelatedCase
        '
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(551, 303)
        Me.Controls.Add(Me.AlertsColumnHeader)
        Me.Controls.Add(Me.RelationshipColumnHeader)
        Me.Controls.Add(Me.PartyNameColumnHeader)
        Me.Controls.Add(Me.CaseStatusColumnHeader)
        Me.Controls.Add(Me.ChargeColumnHeader)
        Me.Controls.Add(Me.CaseNumberColumnHeader)
        Me.Controls.Add(Me.fgRelated)
        Me.KeyPreview = True
        Me.Name = "frmRelatedCase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Related Cases"
        CType(Me.fgRelated, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fgRelated As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CaseNumberColumnHeader As System.Windows.Forms.Label
    Friend WithEvents ChargeColumnHeader As System.Windows.Forms.Label
    Friend WithEvents CaseStatusColumnHeader As System.Windows.Forms.Label
    Friend WithEvents PartyNameColumnHeader As System.Windows.Forms.Label
    Friend WithEvents RelationshipColumnHeader As System.Windows.Forms.Label
    Friend WithEvents AlertsColumnHeader As System.Windows.Forms.Label
End Class
