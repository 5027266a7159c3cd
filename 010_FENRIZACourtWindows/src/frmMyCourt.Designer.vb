<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMyCourt
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMyCourt))
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.ugbNotifications = New Infragistics.Win.Misc.UltraGroupBox()
        Me.pnlNotifications = New System.Windows.Forms.Panel()
        Me.ugbEvents = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ugbRecentCases = New Infragistics.Win.Misc.UltraGroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.scMain = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.pnlMyCases = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ugbSearch = New Infragistics.Win.Misc.UltraGroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.pnlBase.SuspendLayout()
        CType(Me.ugbNotifications, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbNotifications.SuspendLayout()
        CType(Me.ugbEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbEvents.SuspendLayout()
        CType(Me.ugbRecentCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbRecentCases.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.ugbSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBase
        '
        Me.pnlBase.AutoScroll = True
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.scMain)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(5, 5)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(906, 706)
        Me.pnlBase.TabIndex = 0
        '
        'ugbNotifications
        '
        Appearance1.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbNotifications.ContentAreaAppearance = Appearance1
        Me.ugbNotifications.Controls.Add(Me.pnlNotifications)
        Me.ugbNotifications.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance2.FontData.BoldAsString = "True"
        Appearance2.FontData.Name = "Tahoma"
        Appearance2.Image = My.Resources.Resources.News
        Me.ugbNotifications.HeaderAppearance = Appearance2
        Me.ugbNotifications.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbNotifications.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbNotifications.Location = New System.Drawing.Point(3, 3)
        Me.ugbNotifications.Name = "ugbNotifications"
        Me.ugbNotifications.Size = New System.Drawing.Size(446, 431)
        Me.ugbNotifications.TabIndex = 16
        Me.ugbNotifications.Text = "Notifications"
        Me.ugbNotifications.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'pnlNotifications
        '
        Me.pnlNotifications.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlNotifications.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNotifications.Location = New System.Drawing.Point(3, 22)
        Me.pnlNotifications.Name = "pnlNotifications"
        Me.pnlNotifications.Size = New System.Drawing.Size(440, 406)
        Me.pnlNotifications.TabIndex = 0
        '
        'ugbEvents
        '
        Appearance3.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbEvents.ContentAreaAppearance = Appearance3
        Me.ugbEvents.Controls.Add(Me.Panel2)
        Me.ugbEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance4.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance4.FontData.BoldAsString = "True"
        Appearance4.FontData.Name = "Tahoma"
        Appearance4.Image = My.Resources.Resources.Calendar_16
        Me.ugbEvents.HeaderAppearance = Appearance4
        Me.ugbEvents.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbEvents.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbEvents.Location = New System.Drawing.Point(3, 3)
        Me.ugbEvents.Name = "ugbEvents"
        Me.ugbEvents.Size = New System.Drawing.Size(442, 257)
        Me.ugbEvents.TabIndex = 14
        Me.ugbEvents.Text = "Events"
        Me.ugbEvents.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(436, 232)
        Me.Panel2.TabIndex = 0
        '
        'ugbRecentCases
        '
        Appearance5.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbRecentCases.ContentAreaAppearance = Appearance5
        Me.ugbRecentCases.Controls.Add(Me.pnlMyCases)
        Me.ugbRecentCases.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance6.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance6.FontData.BoldAsString = "True"
        Appearance6.FontData.Name = "Tahoma"
        Appearance6.Image = My.Resources.Resources.Folder_16
        Me.ugbRecentCases.HeaderAppearance = Appearance6
        Me.ugbRecentCases.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbRecentCases.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbRecentCases.Location = New System.Drawing.Point(3, 3)
        Me.ugbRecentCases.Name = "ugbRecentCases"
        Me.ugbRecentCases.Size = New System.Drawing.Size(446, 257)
        Me.ugbRecentCases.TabIndex = 13
        Me.ugbRecentCases.Text = "Recent Cases"
        Me.ugbRecentCases.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(1, 0, 0, 1)
        Me.SplitContainer1.Size = New System.Drawing.Size(906, 264)
        Me.SplitContainer1.SplitterDistance = 453
        Me.SplitContainer1.TabIndex = 17
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitContainer2.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainer2.Panel1.Padding = New System.Windows.Forms.Padding(0, 1, 1, 0)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel5)
        Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.SplitContainer2.Size = New System.Drawing.Size(906, 438)
        Me.SplitContainer2.SplitterDistance = 453
        Me.SplitContainer2.TabIndex = 18
        '
        'scMain
        '
        Me.scMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scMain.Location = New System.Drawing.Point(0, 0)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.SplitContainer2)
        Me.scMain.Size = New System.Drawing.Size(906, 706)
        Me.scMain.SplitterDistance = 264
        Me.scMain.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel1.Controls.Add(Me.ugbRecentCases)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel1.Size = New System.Drawing.Size(452, 263)
        Me.Panel1.TabIndex = 14
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel3.Controls.Add(Me.ugbNotifications)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel3.Size = New System.Drawing.Size(452, 437)
        Me.Panel3.TabIndex = 17
        '
        'pnlMyCases
        '
        Me.pnlMyCases.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlMyCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMyCases.Location = New System.Drawing.Point(3, 22)
        Me.pnlMyCases.Name = "pnlMyCases"
        Me.pnlMyCases.Size = New System.Drawing.Size(440, 232)
        Me.pnlMyCases.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel4.Controls.Add(Me.ugbEvents)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(1, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel4.Size = New System.Drawing.Size(448, 263)
        Me.Panel4.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel5.Controls.Add(Me.ugbSearch)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(3)
        Me.Panel5.Size = New System.Drawing.Size(448, 437)
        Me.Panel5.TabIndex = 0
        '
        'ugbSearch
        '
        Appearance7.BackColor = System.Drawing.Color.AliceBlue
        Me.ugbSearch.ContentAreaAppearance = Appearance7
        Me.ugbSearch.Controls.Add(Me.Panel6)
        Me.ugbSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance8.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance8.FontData.BoldAsString = "True"
        Appearance8.FontData.Name = "Tahoma"
        Appearance8.Image = My.Resources.Resources.Window_Search_16
        Me.ugbSearch.HeaderAppearance = Appearance8
        Me.ugbSearch.HeaderBorderStyle = Infragistics.Win.UIElementBorderStyle.Rounded1Etched
        Me.ugbSearch.HeaderPosition = Infragistics.Win.Misc.GroupBoxHeaderPosition.TopInsideBorder
        Me.ugbSearch.Location = New System.Drawing.Point(3, 3)
        Me.ugbSearch.Name = "ugbSearch"
        Me.ugbSearch.Size = New System.Drawing.Size(442, 431)
        Me.ugbSearch.TabIndex = 15
        Me.ugbSearch.Text = "Search ???"
        Me.ugbSearch.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 22)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(436, 406)
        Me.Panel6.TabIndex = 0
        '
        'frmMyCourt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(916, 716)
        Me.Controls.Add(Me.pnlBase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMyCourt"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "My Court"
        Me.pnlBase.ResumeLayout(False)
        CType(Me.ugbNotifications, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbNotifications.ResumeLayout(False)
        CType(Me.ugbEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbEvents.ResumeLayout(False)
        CType(Me.ugbRecentCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbRecentCases.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.ugbSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbSearch.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Private WithEvents ugbEvents As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents ugbRecentCases As Infragistics.Win.Misc.UltraGroupBox
    Private WithEvents ugbNotifications As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlNotifications As System.Windows.Forms.Panel
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlMyCases As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Private WithEvents ugbSearch As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel

End Class
