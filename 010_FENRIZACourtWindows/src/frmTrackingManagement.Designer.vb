<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrackingManagement
    Inherits FENRIZA.DradaNo.FENRIZAForm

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
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.tpcStorage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tpcItemCheckout = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tpcRetention = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.utcTrack = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.tpcRequests = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        CType(Me.utcTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcTrack.SuspendLayout()
        Me.SuspendLayout()
        '
        'tpcStorage
        '
        Me.tpcStorage.Location = New System.Drawing.Point(-10000, -10000)
        Me.tpcStorage.Name = "tpcStorage"
        Me.tpcStorage.Size = New System.Drawing.Size(993, 464)
        '
        'tpcItemCheckout
        '
        Me.tpcItemCheckout.Location = New System.Drawing.Point(-10000, -10000)
        Me.tpcItemCheckout.Name = "tpcItemCheckout"
        Me.tpcItemCheckout.Size = New System.Drawing.Size(993, 464)
        '
        'tpcRetention
        '
        Me.tpcRetention.Location = New System.Drawing.Point(-10000, -10000)
        Me.tpcRetention.Name = "tpcRetention"
        Me.tpcRetention.Size = New System.Drawing.Size(993, 464)
        '
        'utcTrack
        '
        Me.utcTrack.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcTrack.Controls.Add(Me.tpcStorage)
        Me.utcTrack.Controls.Add(Me.tpcItemCheckout)
        Me.utcTrack.Controls.Add(Me.tpcRetention)
        Me.utcTrack.Controls.Add(Me.tpcRequests)
        Me.utcTrack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcTrack.Location = New System.Drawing.Point(0, 0)
        Me.utcTrack.Name = "utcTrack"
        Me.utcTrack.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcTrack.Size = New System.Drawing.Size(995, 487)
        Me.utcTrack.TabIndex = 0
        UltraTab1.Key = "Storage"
        UltraTab1.TabPage = Me.tpcStorage
        UltraTab1.Text = "Storage Management"
        UltraTab2.Key = "ItemCheckout"
        UltraTab2.TabPage = Me.tpcItemCheckout
        UltraTab2.Text = "Item Management"
        UltraTab3.Key = "Retention"
        UltraTab3.TabPage = Me.tpcRetention
        UltraTab3.Text = "Retention Management"
        UltraTab4.Key = "Requests"
        UltraTab4.TabPage = Me.tpcRequests
        UltraTab4.Text = "Requests"
        Me.utcTrack.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
        Me.utcTrack.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(993, 464)
        '
        'tpcRequests
        '
        Me.tpcRequests.Location = New System.Drawing.Point(1, 22)
        Me.tpcRequests.Name = "tpcRequests"
        Me.tpcRequests.Size = New System.Drawing.Size(993, 464)
        '
        'frmTrackingManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(995, 487)
        Me.Controls.Add(Me.utcTrack)
        Me.KeyPreview = True
        Me.Name = "frmTrackingManagement"
        Me.Text = "Evidence/Casefile Tracking Management"
        CType(Me.utcTrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcTrack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents utcTrack As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tpcStorage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tpcItemCheckout As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tpcRetention As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tpcRequests As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
End Class
