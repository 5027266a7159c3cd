<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(false)> _
Partial Class ucCaseEvent
    Inherits FENRIZA.DradaNo.FENRIZABaseSingleUC

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucCaseEvent))
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblLastOrBusinessName = New System.Windows.Forms.Label()
        Me.lblEventTypeDescription = New System.Windows.Forms.Label()
        Me.lblCourtRoomDescription = New System.Windows.Forms.Label()
        Me.FenrizaClassAssigner1 = New FENRIZA.DradaNo.FENRIZAClassAssigner()
        Me.ttbCaseEventType = New FENRIZA.GalsaLix.CourtTranslatedTextBox()
        Me.SuspendLayout()
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.AutoSize = True
        Me.lblStartDateTime.Location = New System.Drawing.Point(9, 6)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblStartDateTime, "StartDateTime")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblStartDateTime, "ParentEvent")
        Me.lblStartDateTime.Size = New System.Drawing.Size(75, 13)
        Me.lblStartDateTime.TabIndex = 0
        Me.lblStartDateTime.Text = "StartDateTime"
        '
        'lblLastOrBusinessName
        '
        Me.lblLastOrBusinessName.AutoSize = True
        Me.lblLastOrBusinessName.Location = New System.Drawing.Point(135, 6)
        Me.lblLastOrBusinessName.Name = "lblLastOrBusinessName"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblLastOrBusinessName, "LastName")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblLastOrBusinessName, "Judge")
        Me.lblLastOrBusinessName.Size = New System.Drawing.Size(64, 13)
        Me.lblLastOrBusinessName.TabIndex = 2
        Me.lblLastOrBusinessName.Text = "JudgeName"
        '
        'lblEventTypeDescription
        '
        Me.lblEventTypeDescription.AutoSize = True
        Me.lblEventTypeDescription.Location = New System.Drawing.Point(261, 6)
        Me.lblEventTypeDescription.Name = "lblEventTypeDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblEventTypeDescription, "EventTypeDescription")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblEventTypeDescription, "EventType")
        Me.lblEventTypeDescription.Size = New System.Drawing.Size(91, 13)
        Me.lblEventTypeDescription.TabIndex = 3
        Me.lblEventTypeDescription.Text = "Event Description"
        '
        'lblCourtRoomDescription
        '
        Me.lblCourtRoomDescription.AutoSize = True
        Me.lblCourtRoomDescription.Location = New System.Drawing.Point(434, 6)
        Me.lblCourtRoomDescription.Name = "lblCourtRoomDescription"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.lblCourtRoomDescription, "CourtRoomDescription")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.lblCourtRoomDescription, "CourtRoom")
        Me.lblCourtRoomDescription.Size = New System.Drawing.Size(91, 13)
        Me.lblCourtRoomDescription.TabIndex = 4
        Me.lblCourtRoomDescription.Text = "Room Description"
        '
        'FenrizaClassAssigner1
        '
        Me.FenrizaClassAssigner1.ClassInfoKeyCode = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
        Me.FenrizaClassAssigner1.LookupKeyCode = System.Windows.Forms.Keys.F9
        '
        'ttbCaseEventType
        '
        Me.ttbCaseEventType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ttbCaseEventType.Location = New System.Drawing.Point(253, 2)
        Me.ttbCaseEventType.Name = "ttbCaseEventType"
        Me.FenrizaClassAssigner1.SetFENRIZAClassField(Me.ttbCaseEventType, "CaseEventTypeID")
        Me.FenrizaClassAssigner1.SetFENRIZAClassProperty(Me.ttbCaseEventType, "CaseEvent")
        Me.ttbCaseEventType.FENRIZADisplayClass = "G.EventTypes"
        Me.ttbCaseEventType.FENRIZADisplayMember = "EventTypeDescription"
        Me.ttbCaseEventType.FENRIZAFilter.ComparisonType = CType(0, FENRIZALib.ComparisonTypes)
        Me.ttbCaseEventType.FENRIZAFilter.Field = Nothing
        Me.ttbCaseEventType.FENRIZAFilter.Value = Nothing
        Me.ttbCaseEventType.FENRIZAValueMember = "EventTypeID"
        Me.ttbCaseEventType.ReadOnlyBackColor = System.Drawing.SystemColors.Control
        Me.ttbCaseEventType.Size = New System.Drawing.Size(175, 20)
        Me.ttbCaseEventType.TabIndex = 5
        Me.ttbCaseEventType.Value = ""
        '
        'ucCaseEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.ttbCaseEventType)
        Me.Controls.Add(Me.lblCourtRoomDescription)
        Me.Controls.Add(Me.lblEventTypeDescription)
        Me.Controls.Add(Me.lblLastOrBusinessName)
        Me.Controls.Add(Me.lblStartDateTime)
        Me.Name = "ucCaseEvent"
        Me.Size = New System.Drawing.Size(530, 25)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStartDateTime As System.Windows.Forms.Label
    Friend WithEvents lblLastOrBusinessName As System.Windows.Forms.Label
    Friend WithEvents lblEventTypeDescription As System.Windows.Forms.Label
    Friend WithEvents lblCourtRoomDescription As System.Windows.Forms.Label
    Friend WithEvents FenrizaClassAssigner1 As FENRIZA.DradaNo.FENRIZAClassAssigner
    Friend WithEvents ttbCaseEventType As FENRIZA.DradaNo.FENRIZATranslatedTextBox

End Class
