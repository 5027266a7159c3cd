<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMarriage
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            Me.DisposeMyStuff()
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
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlGeneral = New System.Windows.Forms.Panel
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlBride = New System.Windows.Forms.Panel
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlBrideHistory = New System.Windows.Forms.Panel
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlGroom = New System.Windows.Forms.Panel
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pnlGroomHistory = New System.Windows.Forms.Panel
        Me.ugbGeneral = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraTabControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.pnlBase = New System.Windows.Forms.Panel
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.utcBride = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.ugbParty = New Infragistics.Win.Misc.UltraGroupBox
        Me.utcGroom = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.UltraTabPageControl4.SuspendLayout()
        Me.UltraTabPageControl6.SuspendLayout()
        Me.UltraTabPageControl5.SuspendLayout()
        Me.UltraTabPageControl1.SuspendLayout()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.ugbGeneral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbGeneral.SuspendLayout()
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBase.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.utcBride, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ugbParty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbParty.SuspendLayout()
        CType(Me.utcGroom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.pnlGeneral)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(340, 567)
        '
        'pnlGeneral
        '
        Me.pnlGeneral.BackColor = System.Drawing.Color.Transparent
        Me.pnlGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGeneral.Location = New System.Drawing.Point(0, 0)
        Me.pnlGeneral.Name = "pnlGeneral"
        Me.pnlGeneral.Size = New System.Drawing.Size(340, 567)
        Me.pnlGeneral.TabIndex = 0
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.pnlBride)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(392, 567)
        '
        'pnlBride
        '
        Me.pnlBride.BackColor = System.Drawing.Color.Transparent
        Me.pnlBride.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBride.Location = New System.Drawing.Point(0, 0)
        Me.pnlBride.Name = "pnlBride"
        Me.pnlBride.Size = New System.Drawing.Size(392, 567)
        Me.pnlBride.TabIndex = 0
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.pnlBrideHistory)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(340, 518)
        '
        'pnlBrideHistory
        '
        Me.pnlBrideHistory.BackColor = System.Drawing.Color.Transparent
        Me.pnlBrideHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBrideHistory.Location = New System.Drawing.Point(0, 0)
        Me.pnlBrideHistory.Name = "pnlBrideHistory"
        Me.pnlBrideHistory.Size = New System.Drawing.Size(340, 518)
        Me.pnlBrideHistory.TabIndex = 2
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.pnlGroom)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(340, 567)
        '
        'pnlGroom
        '
        Me.pnlGroom.BackColor = System.Drawing.Color.Transparent
        Me.pnlGroom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGroom.Location = New System.Drawing.Point(0, 0)
        Me.pnlGroom.Name = "pnlGroom"
        Me.pnlGroom.Size = New System.Drawing.Size(340, 567)
        Me.pnlGroom.TabIndex = 0
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.pnlGroomHistory)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(340, 518)
        '
        'pnlGroomHistory
        '
        Me.pnlGroomHistory.BackColor = System.Drawing.Color.Transparent
        Me.pnlGroomHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGroomHistory.Location = New System.Drawing.Point(0, 0)
        Me.pnlGroomHistory.Name = "pnlGroomHistory"
        Me.pnlGroomHistory.Size = New System.Drawing.Size(340, 518)
        Me.pnlGroomHistory.TabIndex = 1
        '
        'ugbGeneral
        '
        Appearance1.BackColor = System.Drawing.Color.Transparent
        Me.ugbGeneral.Appearance = Appearance1
        Me.ugbGeneral.Controls.Add(Me.UltraTabControl1)
        Me.ugbGeneral.Dock = System.Windows.Forms.DockStyle.Left
        Me.ugbGeneral.Location = New System.Drawing.Point(0, 0)
        Me.ugbGeneral.Name = "ugbGeneral"
        Me.ugbGeneral.Size = New System.Drawing.Size(350, 596)
        Me.ugbGeneral.TabIndex = 0
        '
        'UltraTabControl1
        '
        Appearance2.BackColor = System.Drawing.Color.AliceBlue
        Me.UltraTabControl1.ActiveTabAppearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.AliceBlue
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance3.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.UltraTabControl1.Appearance = Appearance3
        Me.UltraTabControl1.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.UltraTabControl1.Controls.Add(Me.UltraTabPageControl4)
        Me.UltraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.UltraTabControl1.Name = "UltraTabControl1"
        Me.UltraTabControl1.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.UltraTabControl1.Size = New System.Drawing.Size(344, 590)
        Me.UltraTabControl1.TabIndex = 1
        Appearance4.Image = My.Resources.Resources.Symbol_Male
        UltraTab1.Appearance = Appearance4
        UltraTab1.Key = "general"
        UltraTab1.TabPage = Me.UltraTabPageControl4
        UltraTab1.Text = "GENERAL"
        Me.UltraTabControl1.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1})
        Me.UltraTabControl1.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(340, 567)
        '
        'pnlBase
        '
        Me.pnlBase.Controls.Add(Me.UltraGroupBox1)
        Me.pnlBase.Controls.Add(Me.Splitter2)
        Me.pnlBase.Controls.Add(Me.ugbParty)
        Me.pnlBase.Controls.Add(Me.Splitter1)
        Me.pnlBase.Controls.Add(Me.ugbGeneral)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(0, 0)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(1108, 596)
        Me.pnlBase.TabIndex = 0
        '
        'UltraGroupBox1
        '
        Appearance5.BackColor = System.Drawing.Color.Transparent
        Me.UltraGroupBox1.Appearance = Appearance5
        Me.UltraGroupBox1.Controls.Add(Me.utcBride)
        Me.UltraGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UltraGroupBox1.Location = New System.Drawing.Point(706, 0)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(402, 596)
        Me.UltraGroupBox1.TabIndex = 2
        '
        'utcBride
        '
        Appearance6.BackColor = System.Drawing.Color.AliceBlue
        Me.utcBride.ActiveTabAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.Color.AliceBlue
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance7.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.utcBride.Appearance = Appearance7
        Me.utcBride.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.utcBride.Controls.Add(Me.UltraTabPageControl6)
        Me.utcBride.Controls.Add(Me.UltraTabPageControl5)
        Me.utcBride.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcBride.Location = New System.Drawing.Point(3, 3)
        Me.utcBride.Name = "utcBride"
        Me.utcBride.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.utcBride.Size = New System.Drawing.Size(396, 590)
        Me.utcBride.TabIndex = 0
        Appearance8.Image = My.Resources.Resources.Symbol_Female
        UltraTab2.Appearance = Appearance8
        UltraTab2.Key = "bride"
        UltraTab2.TabPage = Me.UltraTabPageControl6
        UltraTab2.Text = "BRIDE"
        UltraTab3.Key = "history"
        UltraTab3.TabPage = Me.UltraTabPageControl5
        UltraTab3.Text = "HISTORY"
        Me.utcBride.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab2, UltraTab3})
        Me.utcBride.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(392, 567)
        '
        'ugbParty
        '
        Appearance9.BackColor = System.Drawing.Color.Transparent
        Me.ugbParty.Appearance = Appearance9
        Me.ugbParty.Controls.Add(Me.utcGroom)
        Me.ugbParty.Dock = System.Windows.Forms.DockStyle.Left
        Me.ugbParty.Location = New System.Drawing.Point(353, 0)
        Me.ugbParty.Name = "ugbParty"
        Me.ugbParty.Size = New System.Drawing.Size(350, 596)
        Me.ugbParty.TabIndex = 1
        '
        'utcGroom
        '
        Appearance10.BackColor = System.Drawing.Color.AliceBlue
        Me.utcGroom.ActiveTabAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.Color.AliceBlue
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance11.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
        Me.utcGroom.Appearance = Appearance11
        Me.utcGroom.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcGroom.Controls.Add(Me.UltraTabPageControl1)
        Me.utcGroom.Controls.Add(Me.UltraTabPageControl3)
        Me.utcGroom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcGroom.Location = New System.Drawing.Point(3, 3)
        Me.utcGroom.Name = "utcGroom"
        Me.utcGroom.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcGroom.Size = New System.Drawing.Size(344, 590)
        Me.utcGroom.TabIndex = 0
        Appearance12.Image = My.Resources.Resources.Symbol_Male
        UltraTab4.Appearance = Appearance12
        UltraTab4.Key = "groom"
        UltraTab4.TabPage = Me.UltraTabPageControl1
        UltraTab4.Text = "GROOM"
        UltraTab5.Key = "history"
        UltraTab5.TabPage = Me.UltraTabPageControl3
        UltraTab5.Text = "HISTORY"
        Me.utcGroom.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab4, UltraTab5})
        Me.utcGroom.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.VisualStudio2005
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(340, 567)
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(426, 521)
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(350, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 596)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(703, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 596)
        Me.Splitter2.TabIndex = 4
        Me.Splitter2.TabStop = False
        '
        'ucMarriage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "ucMarriage"
        Me.Size = New System.Drawing.Size(1108, 596)
        Me.UltraTabPageControl4.ResumeLayout(False)
        Me.UltraTabPageControl6.ResumeLayout(False)
        Me.UltraTabPageControl5.ResumeLayout(False)
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.ugbGeneral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbGeneral.ResumeLayout(False)
        CType(Me.UltraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBase.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        CType(Me.utcBride, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ugbParty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbParty.ResumeLayout(False)
        CType(Me.utcGroom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Friend WithEvents pnlGeneral As System.Windows.Forms.Panel
    Friend WithEvents pnlGroom As System.Windows.Forms.Panel
    Friend WithEvents pnlBride As System.Windows.Forms.Panel
    Friend WithEvents pnlBrideHistory As System.Windows.Forms.Panel
    Friend WithEvents pnlGroomHistory As System.Windows.Forms.Panel
    Private WithEvents ugbGeneral As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbParty As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents utcGroom As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Private WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Private WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabControl1 As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Private WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Private WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents utcBride As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Private WithEvents UltraTabSharedControlsPage3 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Private WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
End Class
