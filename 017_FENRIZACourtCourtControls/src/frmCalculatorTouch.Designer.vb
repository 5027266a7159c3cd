<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmCalculator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.NumPad = New FENRIZA.Court.CourtControls.Touch.ucNumberPad()
        Me.btnDone = New FENRIZA.Court.CourtControls.Touch.LookupButton()
        Me.SuspendLayout()
        '
        'NumPad
        '
        Me.NumPad.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.NumPad.CostsOfSupervision = CType(0, Decimal)
        Me.NumPad.CourtCosts = CType(0, Decimal)
        Me.NumPad.Days = CType(0, Decimal)
        Me.NumPad.DisplayMode = FENRIZA.Court.CourtControls.Touch.ucNumberPad.NumberPadDisplayMode.TermLength
        Me.NumPad.Fines = CType(0, Decimal)
        Me.NumPad.Hours = CType(0, Decimal)
        Me.NumPad.Location = New System.Drawing.Point(0, 0)
        Me.NumPad.Months = CType(0, Decimal)
        Me.NumPad.Name = "NumPad"
        Me.NumPad.NonTermValue = CType(0, Decimal)
        Me.NumPad.Padding = New System.Windows.Forms.Padding(1)
        Me.NumPad.Size = New System.Drawing.Size(197, 344)
        Me.NumPad.TabIndex = 0
        Me.NumPad.TermsVisible = True
        Me.NumPad.Title = "Length of Term"
        Me.NumPad.TotalCostsAndFines = CType(0, Decimal)
        Me.NumPad.Years = CType(0, Decimal)
        '
        'btnDone
        '
        Me.btnDone.AutoEllipsis = True
        Me.btnDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnDone.ComboItem = Nothing
        Me.btnDone.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDone.DisplayMemberMode = FENRIZA.Court.CourtControls.Touch.LookupButton.eDisplayMemberMode.Description
        Me.btnDone.ForeColor = System.Drawing.Color.Black
        Me.btnDone.GlowColor = System.Drawing.Color.White
        Me.btnDone.ICP = False
        Me.btnDone.ICPComboCollectionName = ""
        Me.btnDone.ICPSelectionTitle = ""
        Me.btnDone.ICPSelectType = FENRIZA.Court.CourtControls.Touch.LookupButton.eICPSelectType.[Single]
        Me.btnDone.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnDone.Location = New System.Drawing.Point(0, 344)
        Me.btnDone.Lookup = Nothing
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Selected_Silent = False
        Me.btnDone.Size = New System.Drawing.Size(198, 55)
        Me.btnDone.TabIndex = 1
        Me.btnDone.Text = "Done"
        '
        'frmCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(197, 398)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.NumPad)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCalculator"
        Me.Text = "frmCalculator"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDone As FENRIZA.Court.CourtControls.Touch.LookupButton
    Public WithEvents NumPad As FENRIZA.Court.CourtControls.Touch.ucNumberPad
End Class
