<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucProbationPartyManagement
    Inherits FENRIZA.DradaNo.FENRIZABaseCollectionUC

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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim tab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim tab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pnlEmploymentHistory = New System.Windows.Forms.Panel()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlPrescription = New System.Windows.Forms.Panel()
        Me.pnlTests = New System.Windows.Forms.Panel()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.utcActivityTests = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.utcActivityTests, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcActivityTests.SuspendLayout()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.pnlEmploymentHistory)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(1136, 777)
        '
        'pnlEmploymentHistory
        '
        Me.pnlEmploymentHistory.AutoScroll = True
        Me.pnlEmploymentHistory.AutoScrollMinSize = New System.Drawing.Size(0, 401)
        Me.pnlEmploymentHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEmploymentHistory.Location = New System.Drawing.Point(0, 0)
        Me.pnlEmploymentHistory.Name = "pnlEmploymentHistory"
        Me.pnlEmploymentHistory.Size = New System.Drawing.Size(1136, 777)
        Me.pnlEmploymentHistory.TabIndex = 0
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Splitter1)
        Me.UltraTabPageControl2.Controls.Add(Me.pnlPrescription)
        Me.UltraTabPageControl2.Controls.Add(Me.pnlTests)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(1136, 777)
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(658, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 777)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'pnlPrescription
        '
        Me.pnlPrescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPrescription.Location = New System.Drawing.Point(658, 0)
        Me.pnlPrescription.Name = "pnlPrescription"
        Me.pnlPrescription.Size = New System.Drawing.Size(478, 777)
        Me.pnlPrescription.TabIndex = 4
        '
        'pnlTests
        '
        Me.pnlTests.AutoScroll = True
        Me.pnlTests.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTests.Location = New System.Drawing.Point(0, 0)
        Me.pnlTests.Name = "pnlTests"
        Me.pnlTests.Size = New System.Drawing.Size(658, 777)
        Me.pnlTests.TabIndex = 2
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.utcActivityTests)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1140, 800)
        Me.pnlBase.TabIndex = 0
        '
        'utcActivityTests
        '
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColorAlpha = Infragistics.Win.Alpha.Opaque
        Me.utcActivityTests.Appearance = Appearance1
        Me.utcActivityTests.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcActivityTests.Controls.Add(Me.UltraTabPageControl1)
        Me.utcActivityTests.Controls.Add(Me.UltraTabPageControl2)
        Me.utcActivityTests.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcActivityTests.Location = New System.Drawing.Point(0, 0)
        Me.utcActivityTests.Name = "utcActivityTests"
        Appearance2.FontData.BoldAsString = "True"
        Me.utcActivityTests.SelectedTabAppearance = Appearance2
        Me.utcActivityTests.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcActivityTests.Size = New System.Drawing.Size(1140, 800)
        Me.utcActivityTests.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.VisualStudio2005EqualTabs
        Me.utcActivityTests.TabIndex = 5
        tab9.TabPage = Me.UltraTabPageControl1
        tab9.Text = "Activity History"
        tab10.TabPage = Me.UltraTabPageControl2
        tab10.Text = "Tests/Prescriptions"
        Me.utcActivityTests.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {tab9, tab10})
        Me.utcActivityTests.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(1136, 777)
        '
        'ucProbationPartyManagement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucProbationPartyManagement"
        Me.Size = New System.Drawing.Size(1140, 800)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.utcActivityTests, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcActivityTests.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlEmploymentHistory As System.Windows.Forms.Panel
    Friend WithEvents pnlTests As System.Windows.Forms.Panel
    Friend WithEvents pnlPrescription As System.Windows.Forms.Panel
    Friend WithEvents utcActivityTests As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
End Class
