<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucNotification
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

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
        Me.ugbCaseEmailDetail = New Infragistics.Win.Misc.UltraGroupBox
        Me.pnlEmailDetailsLeft = New System.Windows.Forms.TableLayoutPanel
        Me.lblSentTo = New System.Windows.Forms.Label
        Me.lblMethod = New System.Windows.Forms.Label
        Me.txtMethod = New System.Windows.Forms.TextBox
        Me.lblSubject = New System.Windows.Forms.Label
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.tbEmailBody = New System.Windows.Forms.TextBox
        Me.txtTypex = New System.Windows.Forms.TextBox
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner
        CType(Me.ugbCaseEmailDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ugbCaseEmailDetail.SuspendLayout()
        Me.pnlEmailDetailsLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'ugbCaseEmailDetail
        '
        Me.ugbCaseEmailDetail.Controls.Add(Me.pnlEmailDetailsLeft)
        Me.ugbCaseEmailDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(255, Byte), Integer))
        Appearance1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(246, Byte), Integer))
        Appearance1.FontData.BoldAsString = "True"
        Appearance1.FontData.Name = "Tahoma"
        Me.ugbCaseEmailDetail.HeaderAppearance = Appearance1
        Me.ugbCaseEmailDetail.HeaderBorderStyle = CType(10, Infragistics.Win.UIElementBorderStyle)
        Me.ugbCaseEmailDetail.HeaderPosition = CType(2, Infragistics.Win.Misc.GroupBoxHeaderPosition)
        Me.ugbCaseEmailDetail.Location = New System.Drawing.Point(0, 0)
        Me.ugbCaseEmailDetail.Name = "ugbCaseEmailDetail"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ugbCaseEmailDetail, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ugbCaseEmailDetail, Nothing)
        Me.ugbCaseEmailDetail.Size = New System.Drawing.Size(1218, 313)
        Me.ugbCaseEmailDetail.TabIndex = 11
        Me.ugbCaseEmailDetail.Text = "Notification Details"
        Me.ugbCaseEmailDetail.ViewStyle = CType(3, Infragistics.Win.Misc.GroupBoxViewStyle)
        '
        'pnlEmailDetailsLeft
        '
        Me.pnlEmailDetailsLeft.AutoScroll = True
        Me.pnlEmailDetailsLeft.AutoSize = True
        Me.pnlEmailDetailsLeft.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlEmailDetailsLeft.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlEmailDetailsLeft.ColumnCount = 2
        Me.pnlEmailDetailsLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlEmailDetailsLeft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.lblSentTo, 0, 1)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.lblMethod, 0, 0)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.txtMethod, 1, 0)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.lblSubject, 0, 2)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.txtSubject, 1, 2)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.tbEmailBody, 0, 3)
        Me.pnlEmailDetailsLeft.Controls.Add(Me.txtTypex, 1, 1)
        Me.pnlEmailDetailsLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEmailDetailsLeft.Location = New System.Drawing.Point(3, 21)
        Me.pnlEmailDetailsLeft.Name = "pnlEmailDetailsLeft"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.pnlEmailDetailsLeft, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.pnlEmailDetailsLeft, Nothing)
        Me.pnlEmailDetailsLeft.RowCount = 4
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.pnlEmailDetailsLeft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlEmailDetailsLeft.Size = New System.Drawing.Size(1212, 289)
        Me.pnlEmailDetailsLeft.TabIndex = 9
        '
        'lblSentTo
        '
        Me.lblSentTo.AutoSize = True
        Me.lblSentTo.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSentTo.Location = New System.Drawing.Point(3, 34)
        Me.lblSentTo.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblSentTo.Name = "lblSentTo"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSentTo, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSentTo, Nothing)
        Me.lblSentTo.Size = New System.Drawing.Size(45, 13)
        Me.lblSentTo.TabIndex = 7
        Me.lblSentTo.Text = "Sent To"
        Me.lblSentTo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMethod
        '
        Me.lblMethod.AutoSize = True
        Me.lblMethod.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblMethod.Location = New System.Drawing.Point(5, 7)
        Me.lblMethod.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblMethod.Name = "lblMethod"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblMethod, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblMethod, Nothing)
        Me.lblMethod.Size = New System.Drawing.Size(43, 13)
        Me.lblMethod.TabIndex = 0
        Me.lblMethod.Text = "Method"
        Me.lblMethod.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMethod
        '
        Me.txtMethod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMethod.Enabled = False
        Me.txtMethod.Location = New System.Drawing.Point(54, 3)
        Me.txtMethod.Name = "txtMethod"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtMethod, "NotificationMethod")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtMethod, "Notification")
        Me.txtMethod.Size = New System.Drawing.Size(1157, 20)
        Me.txtMethod.TabIndex = 1
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSubject.Location = New System.Drawing.Point(5, 61)
        Me.lblSubject.Margin = New System.Windows.Forms.Padding(3, 7, 3, 7)
        Me.lblSubject.Name = "lblSubject"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblSubject, Nothing)
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblSubject, Nothing)
        Me.lblSubject.Size = New System.Drawing.Size(43, 13)
        Me.lblSubject.TabIndex = 4
        Me.lblSubject.Text = "Subject"
        Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSubject
        '
        Me.txtSubject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSubject.Enabled = False
        Me.txtSubject.Location = New System.Drawing.Point(54, 57)
        Me.txtSubject.Name = "txtSubject"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtSubject, "Subject")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtSubject, "Notification")
        Me.txtSubject.Size = New System.Drawing.Size(1157, 20)
        Me.txtSubject.TabIndex = 5
        '
        'tbEmailBody
        '
        Me.pnlEmailDetailsLeft.SetColumnSpan(Me.tbEmailBody, 2)
        Me.tbEmailBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbEmailBody.Enabled = False
        Me.tbEmailBody.Location = New System.Drawing.Point(3, 84)
        Me.tbEmailBody.Multiline = True
        Me.tbEmailBody.Name = "tbEmailBody"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.tbEmailBody, "NotificationMessageNonHTML")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.tbEmailBody, "Notification")
        Me.tbEmailBody.Size = New System.Drawing.Size(1208, 202)
        Me.tbEmailBody.TabIndex = 6
        '
        'txtTypex
        '
        Me.txtTypex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTypex.Enabled = False
        Me.txtTypex.Location = New System.Drawing.Point(54, 30)
        Me.txtTypex.Name = "txtTypex"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.txtTypex, "SentTo")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.txtTypex, "Notification")
        Me.txtTypex.Size = New System.Drawing.Size(1157, 20)
        Me.txtTypex.TabIndex = 8
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = System.Windows.Forms.Keys.None
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.None
        '
        'ucNotification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ugbCaseEmailDetail)
        Me.Name = "ucNotification"
        Me.Size = New System.Drawing.Size(1218, 313)
        CType(Me.ugbCaseEmailDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ugbCaseEmailDetail.ResumeLayout(False)
        Me.ugbCaseEmailDetail.PerformLayout()
        Me.pnlEmailDetailsLeft.ResumeLayout(False)
        Me.pnlEmailDetailsLeft.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents ugbCaseEmailDetail As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents pnlEmailDetailsLeft As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSentTo As System.Windows.Forms.Label
    Friend WithEvents lblMethod As System.Windows.Forms.Label
    Friend WithEvents txtMethod As System.Windows.Forms.TextBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents tbEmailBody As System.Windows.Forms.TextBox
    Friend WithEvents txtTypex As System.Windows.Forms.TextBox
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
End Class
