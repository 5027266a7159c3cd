<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucJailBookings
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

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
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucJailBookings))
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.fgBookings = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.UcJailBookingDetail1 = New FENRIZA.Court.Windows.ucJailBookingDetail()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.fgBookings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Controls.Add(Me.fgBookings)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.UltraGroupBox1.HeaderAppearance = Appearance1
        Me.UltraGroupBox1.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded4
        Me.UltraGroupBox1.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.UltraGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(790, 127)
        Me.UltraGroupBox1.TabIndex = 0
        Me.UltraGroupBox1.Text = "Bookings"
        Me.UltraGroupBox1.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'fgBookings
        '
        Me.fgBookings.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.fgBookings.ColumnInfo = resources.GetString("fgBookings.ColumnInfo")
        Me.fgBookings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgBookings.ExtendLastCol = True
        Me.fgBookings.Location = New System.Drawing.Point(3, 21)
        Me.fgBookings.Name = "fgBookings"
        Me.fgBookings.Rows.Count = 1
        Me.fgBookings.Rows.DefaultSize = 19
        Me.fgBookings.Rows.MinSize = 20
        Me.fgBookings.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.fgBookings.Size = New System.Drawing.Size(784, 103)
        Me.fgBookings.StyleInfo = resources.GetString("fgBookings.StyleInfo")
        Me.fgBookings.TabIndex = 5
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.UcJailBookingDetail1)
        Me.SplitContainer1.Size = New System.Drawing.Size(790, 592)
        Me.SplitContainer1.SplitterDistance = 127
        Me.SplitContainer1.TabIndex = 2
        '
        'UcJailBookingDetail1
        '
        Me.UcJailBookingDetail1.AutoScroll = True
        Me.UcJailBookingDetail1.BackColor = System.Drawing.Color.AliceBlue
        Me.UcJailBookingDetail1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcJailBookingDetail1.JailBooking = Nothing
        Me.UcJailBookingDetail1.Location = New System.Drawing.Point(0, 0)
        Me.UcJailBookingDetail1.MinimumSize = New System.Drawing.Size(726, 451)
        Me.UcJailBookingDetail1.Name = "UcJailBookingDetail1"
        Me.UcJailBookingDetail1.Size = New System.Drawing.Size(790, 461)
        Me.UcJailBookingDetail1.TabIndex = 1
        '
        'ucJailBookings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.SplitContainer1)
        Me.MinimumSize = New System.Drawing.Size(790, 592)
        Me.Name = "ucJailBookings"
        Me.Size = New System.Drawing.Size(790, 592)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.fgBookings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents fgBookings As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents UcJailBookingDetail1 As FENRIZA.Court.Windows.ucJailBookingDetail
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

End Class
