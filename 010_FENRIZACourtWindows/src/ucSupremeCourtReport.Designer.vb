Imports FENRIZA.Court.Business
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucSupremeCourtReport
    Inherits DradaNo.FENRIZABaseCollectionUC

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucSupremeCourtReport))
        Me.ugbSCR = New Infragistics.Win.Misc.UltraGroupBox
        Me.fgSCR = New C1.Win.C1FlexGrid.C1FlexGrid
        CType(Me.ugbSCR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbSCR.SuspendLayout()
        CType(Me.fgSCR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ugbSCR
        '
        Me.ugbSCR.Controls.Add(Me.fgSCR)
        Me.ugbSCR.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbSCR.HeaderAppearance = Appearance1
        Me.ugbSCR.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Etched
        Me.ugbSCR.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopCenter
        Me.ugbSCR.Location = New System.Drawing.Point(0, 0)
        Me.ugbSCR.Name = "ugbSCR"
        Me.ugbSCR.Size = New System.Drawing.Size(912, 483)
        Me.ugbSCR.TabIndex = 10
        Me.ugbSCR.Text = "Supreme Court Report"
        Me.ugbSCR.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'fgSCR
        '
        Me.fgSCR.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgSCR.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.fgSCR.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgSCR.BackColor = System.Drawing.Color.AliceBlue
        Me.fgSCR.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgSCR.ColumnInfo = "1,1,0,0,0,95,Columns:0{Width:17;AllowSorting:False;Name:""Fixed"";AllowDragging:" & _
            "False;Style:""DataType:System.String;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.fgSCR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgSCR.ExtendLastCol = True
        Me.fgSCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.fgSCR.Location = New System.Drawing.Point(3, 21)
        Me.fgSCR.Name = "fgSCR"
        Me.fgSCR.Rows.Count = 1
        Me.fgSCR.Rows.DefaultSize = 19
        Me.fgSCR.Rows.MinSize = 20
        Me.fgSCR.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgSCR.Size = New System.Drawing.Size(906, 459)
        Me.fgSCR.StyleInfo = resources.GetString("fgSCR.StyleInfo")
        Me.fgSCR.TabIndex = 7
        '
        'ucSupremeCourtReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ugbSCR)
        Me.Name = "ucSupremeCourtReport"
        Me.Size = New System.Drawing.Size(912, 483)
        CType(Me.ugbSCR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbSCR.ResumeLayout(False)
        CType(Me.fgSCR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ugbSCR As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgSCR As C1.Win.C1FlexGrid.C1FlexGrid

End Class
