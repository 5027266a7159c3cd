' Adds and removes a block of labelled inputs inside a group box: two date boxes for a suspension
' period, a lookup combo for a modification code, and two more date boxes for a modified period.
' InsertControls builds the block once through CreateControls. It then pushes lower controls and
' the group box down by the block's height, binds the inputs to an item and adds them.
' RemoveControls undoes the shift and the binding but keeps the built controls for the next
' insert. IsShown records which of the two states the group box is in, so each call only acts when
' it changes that state.
Imports FENRIZA.SharedRemoting

Public Class DLSuspensionDatesHelper
    Implements IDisposable

    ''' <summary>
    ''' Name of the group box control whose bottom edge is the top of the new block and the line
    ''' below which existing controls are shifted; looking it up by this name must find a control.
    ''' </summary>
    Private Property BaseControl As String = "luDLActionCode"

    ''' <summary>
    ''' Name of the control whose X position becomes the left edge of the new block.
    ''' </summary>
    Private Property StartControl As String = "btnDLSuspension"

    ''' <summary>
    ''' Name of the control whose TabIndex plus one becomes the first tab index of the new inputs.
    ''' </summary>
    Private Property TabIndexControl As String = "txtLicenseSuspendedDays"

    ''' <summary>
    ''' Holds the five labels and five inputs; it is filled once and reused across every show and
    ''' hide.
    ''' </summary>
    Private Property Controls As New List(Of Control)

    ''' <summary>
    ''' Vertical distance that existing controls and the group box move; it stays zero until
    ''' CreateControls sets it.
    ''' </summary>
    Private Property TotalXToMoveExistingControls As Integer = 0

    ''' <summary>
    ''' Guards against a second Insert or Remove call applying the shift twice.
    ''' </summary>
    Public Property IsShown As Boolean = False

    Public Sub InsertControls(groupBox As GroupBox, bindItem As FENRIZABaseClassItem)
        If Not Me.IsShown Then
            ' Built controls survive RemoveControls, so creation and the tab renumbering below run
            ' only on the first insert.
            If Me.Controls.Count = 0 Then
                Dim anchorControl As Control = groupBox.Controls(BaseControl)
                Dim loc As Drawing.Point = anchorControl.Location
                loc.Y += anchorControl.Height

                anchorControl = groupBox.Controls(StartControl)
                Dim btnLoc As Drawing.Point = anchorControl.Location
                loc.X = btnLoc.X

                anchorControl = groupBox.Controls(TabIndexControl)
                CreateControls(loc, anchorControl.TabIndex + 1)

                ' Existing tab stops below the block are raised by 10, which leaves room for the
                ' five new indexes starttab to starttab+4. The new controls are not yet in the
                ' group box, so they are not renumbered.
                For Each child As Control In groupBox.Controls
                    btnLoc = child.Location

                    If btnLoc.Y > loc.Y AndAlso child.TabStop Then
                        child.TabIndex += 10
                    End If
                Next
            End If

            ' The shift runs before the new controls are added, because they lie below shiftFromY
            ' and would otherwise be pushed down as well.
            Dim shiftFromY As Integer = groupBox.Controls(BaseControl).Location.Y + groupBox.Controls(BaseControl).Height
            For Each child As Control In groupBox.Controls
                If child.Location.Y > shiftFromY AndAlso (child.Anchor And AnchorStyles.Bottom) = 0 Then
                    child.Top += Me.TotalXToMoveExistingControls
                End If
            Next

            ' The group box grows by the same amount so that the shifted controls stay inside it.
            groupBox.Height += Me.TotalXToMoveExistingControls

            Me.BindControls(bindItem)
            For Each ctrl In Me.Controls
                groupBox.Controls.Add(ctrl)

                ' Existing controls below the anchor row that are not anchored to the
                ' bottom are moved down above; the group box's growth moves the others.
                ' Bringing the new ones to the front keeps them visible.
                ctrl.BringToFront()
            Next

            Me.IsShown = True
        End If
    End Sub

    Public Sub RemoveControls(groupBox As GroupBox)
        If Me.IsShown Then
            Dim ctrl As Control
            ' The block is removed before the shift below, since its controls lie under shiftFromY
            ' and would otherwise move up too. They are not disposed, so a later InsertControls
            ' reuses them.
            For Each ctrl In Me.Controls
                groupBox.Controls.Remove(ctrl)
            Next

            Me.UnBindControls()

            Dim shiftFromY As Integer = groupBox.Controls(BaseControl).Location.Y + groupBox.Controls(BaseControl).Height
            For Each child As Control In groupBox.Controls
                If child.Location.Y > shiftFromY AndAlso (child.Anchor And AnchorStyles.Bottom) = 0 Then
                    child.Top -= Me.TotalXToMoveExistingControls
                End If
            Next

            ' This reverses the growth from InsertControls; tab indexes raised on the first insert
            ' keep their new values.
            groupBox.Height -= Me.TotalXToMoveExistingControls

            Me.IsShown = False
        End If
    End Sub

    Public Sub ReBindControls(bindItem As FENRIZABaseClassItem)
        ' Bindings are cleared first because WinForms rejects a second binding to the same
        ' property of a control.
        Me.UnBindControls()
        Me.BindControls(bindItem)
    End Sub

    Private Sub CreateControls(loc As Drawing.Point, starttab As Integer)
        If Me.Controls.Count = 0 Then
            Dim myx As Integer = loc.X
            ' Input boxes start 4 pixels below the base control, and labels sit a further 4 lower
            ' so that their text lines up with the boxes.
            Dim myy As Integer = loc.Y + 4

            Dim width As Integer = 120
            Dim xoffset As Integer = -17

            Dim lblStartDate As New Label
            Dim lblEndDate As New Label
            Dim lblModStart As New Label
            Dim lblModEnd As New Label
            Dim lblModCode As New Label

            lblModCode.Text = "DL Mod Code"
            lblStartDate.Text = "DL Susp Start"
            lblEndDate.Text = "  DL Susp End"
            lblModStart.Text = " DL Mod Start"
            lblModEnd.Text = "   DL Mod End"

            Me.Controls.Add(lblStartDate)
            Me.Controls.Add(lblEndDate)
            Me.Controls.Add(lblModStart)
            Me.Controls.Add(lblModEnd)
            Me.Controls.Add(lblModCode)

            Dim cmbCode As New Court.CourtControls.LookupComboBox
            Dim dteStartDate As New GalsaLix.CourtDateBox
            Dim dteEndDate As New GalsaLix.CourtDateBox
            Dim dteModStart As New GalsaLix.CourtDateBox
            Dim dteModEnd As New GalsaLix.CourtDateBox

            Me.Controls.Add(dteStartDate)
            Me.Controls.Add(dteEndDate)
            Me.Controls.Add(dteModStart)
            Me.Controls.Add(dteModEnd)
            Me.Controls.Add(cmbCode)

            lblStartDate.Location = New Drawing.Point(myx, myy + 4)

            ' This is the column for input boxes. The -17 offset pulls the box left over the
            ' label width. The second column at endColumnX reuses the start label's width.
            Dim inputColumnX As Integer = loc.X + lblStartDate.Width + xoffset
            dteStartDate.Location = New Drawing.Point(inputColumnX, myy)
            dteStartDate.Size = New Drawing.Size(width, 21)
            dteStartDate.TabStop = True
            dteStartDate.TabIndex = starttab
            dteStartDate.Tag = "DLSuspensionStartDate|Value"

            starttab += 1

            ' newx is the right edge of the start-date box, where the end-date label begins; newy
            ' is the top of the second row.
            Dim newx As Integer = dteStartDate.Location.X + dteStartDate.Width
            Dim newy As Integer = dteStartDate.Location.Y + dteStartDate.Height + 4

            lblEndDate.Location = New Drawing.Point(newx, myy + 4)

            ' For example, with loc.X = 200 and a label width of 100: inputColumnX = 283, newx =
            ' 403 and endColumnX = 486.
            Dim endColumnX As Integer = lblEndDate.Location.X + lblStartDate.Width + xoffset
            dteEndDate.Location = New Drawing.Point(endColumnX, myy)
            dteEndDate.Size = New Drawing.Size(width, 21)
            dteEndDate.TabStop = True
            dteEndDate.TabIndex = starttab
            dteEndDate.Tag = "DLSuspensionEndDate|Value"

            starttab += 1

            lblModCode.Location = New Drawing.Point(myx, newy + 4)

            cmbCode.DisplayMemberMode = Court.CourtControls.LookupComboBox.eDisplayMemberMode.Code
            cmbCode.DisplayStatusMode = Court.CourtControls.LookupComboBox.eDisplayStatusMode.Active

            cmbCode.Location = New Drawing.Point(inputColumnX, newy)
            cmbCode.Size = New Drawing.Size(width, 21)
            cmbCode.TabStop = True
            cmbCode.TabIndex = starttab
            ' The Tag holds the bound item's member, then a pipe, then the control property;
            ' BindControls reads it.
            cmbCode.Tag = "DLModificationCode|SelectedCode"
            cmbCode.LookupGroup = "DLSuspensionCode"

            starttab += 1

            Dim newTopY As Integer = cmbCode.Location.Y + cmbCode.Height + 4

            ' The third row sits 4 pixels below the combo and reuses both column positions from
            ' the first row.
            lblModStart.Location = New Drawing.Point(myx, newTopY + 4)

            dteModStart.Location = New Drawing.Point(inputColumnX, newTopY)
            dteModStart.Size = New Drawing.Size(width, 21)
            dteModStart.TabStop = True
            dteModStart.TabIndex = starttab
            dteModStart.Tag = "DLModifySuspensionStartDate|Value"

            starttab += 1

            lblModEnd.Location = New Drawing.Point(newx, newTopY + 4)
            dteModEnd.Location = New Drawing.Point(endColumnX, newTopY)
            dteModEnd.Size = New Drawing.Size(width, 21)
            dteModEnd.TabStop = True
            dteModEnd.TabIndex = starttab
            dteModEnd.Tag = "DLModifySuspensionEndDate|Value"

            starttab += 1

            ' This is the sum of the three row heights and four 4-pixel gaps; if every row is 21
            ' pixels high, it comes to 79.
            Me.TotalXToMoveExistingControls = 4 + cmbCode.Height + 4 + dteStartDate.Height + 4 + dteModStart.Height + 4
        End If
    End Sub

    ''' <summary>
    ''' Each tagged control gets a Binding from its property (the text after the pipe) to the named
    ''' member of bindItem (the text before it). For example, "DLModificationCode|SelectedCode"
    ''' binds the combo's SelectedCode to bindItem.DLModificationCode. Labels have no Tag and are
    ''' skipped, tags that do not split into exactly two parts are ignored, and a Nothing item
    ''' leaves everything unbound.
    ''' </summary>
    Private Sub BindControls(bindItem As FENRIZABaseClassItem)
        If bindItem IsNot Nothing Then
            Dim parts() As String = Nothing
            Dim bind As Binding = Nothing
            For Each ctrl In Me.Controls
                If ctrl.Tag IsNot Nothing Then
                    parts = Split(ctrl.Tag.ToString, "|")
                    If parts.Length = 2 Then
                        bind = New System.Windows.Forms.Binding(parts(1), bindItem, parts(0))
                        ctrl.DataBindings.Add(bind)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' This clears every binding on the tagged controls, whichever item those bindings point at.
    ''' </summary>
    Private Sub UnBindControls()
        For Each ctrl In Me.Controls
            If ctrl.Tag IsNot Nothing Then
                ctrl.DataBindings.Clear()
            End If
        Next
    End Sub


#Region " IDisposable Support "
    Private disposedValue As Boolean

    ''' <summary>
    ''' The built controls are disposed whether or not they are currently in the group box;
    ''' disposedValue makes any later call do nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue AndAlso disposing Then
            If Me.Controls IsNot Nothing Then
                For Each child In Me.Controls
                    child.DataBindings.Clear()

                    child.Dispose()
                Next

                Me.Controls.Clear()
                Me.Controls = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
