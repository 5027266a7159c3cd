' Shows one court case as a summary panel: the case number, the next scheduled event, the charges,
' the court minutes and a release button for each bond that still has money available. Assigning
' CaseObject rebuilds the whole display through SetupDisplay, which first empties the old content
' with ClearData and then resizes the control to fit the charge rows and the minutes text.
' SelectedEventID is read only during that rebuild, so it must be set before CaseObject. Clicking
' a bond button raises ReleaseBondClick with the bond held in the button's Tag, and the host
' decides what to do with it.
Imports FENRIZA.Court.Business
Imports FENRIZA.Court.CourtControls.Touch

Public Class ucSummaryCaseItem
    Public Event ReleaseBondClick(ByVal caseBond As cCaseBond, ByVal e As EventArgs)

    Public Property SelectedEventID() As Integer = 0 ' event whose start time is used as the reference for the next event
    Private _case As cCase = Nothing

#Region " Object Property Access "
    ''' <summary>
    ''' Get or set the case object for the control
    ''' </summary>
    Public Property CaseObject() As FENRIZA.Court.Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal value As FENRIZA.Court.Business.cCase)
            _case = value
            ' Every assignment rebuilds the display, even when the same case is assigned again.
            ' Assigning Nothing leaves only the cleared, empty display.
            SetupDisplay()
        End Set
    End Property
#End Region

#Region " Setup/Clear Display Privates & Events "
    Private Sub SetupDisplay()

        ' call the clear routine to release any resources and erase all of the data
        ClearData()

        If Me._case IsNot Nothing Then

            Me.lblCaseNumber.Text = "Case #:   " & Me._case.CaseNumber
            ' "NONE" stays when no event starts after the reference time.
            Me.lblNextEvent.Text = "NONE"
            ' get the current datetime from the database
            Dim curDateTime As DateTime = CourtGlobals.Globals.Database.GetCurrentDateTime()

            ' get the event that matches the selected event id
            Dim curEvent = (From x In Me._case.CaseEvents
                            Where Not ((x.ParentEvent Is Nothing)) AndAlso x.ParentEvent.EventID = SelectedEventID).FirstOrDefault

            ' if the event is not null set the new date time from its data
            If curEvent IsNot Nothing Then
                ' The reference time becomes the selected event's start, so the next event shown
                ' is the one after it rather than the one after now.
                curDateTime = curEvent.ParentEventStartDateTime
            End If

            ' -------------------------------------------------------------
            ' - get the next event
            For Each nextEvent As cCaseEvent In (From x In Me._case.CaseEvents
                                                 Order By x.ParentEventStartDateTime).ToList

                ' if the next event is greater than the current place it in the label for next event
                If nextEvent.ParentEventStartDateTime > curDateTime Then
                    ' The list is in ascending order, so the first event strictly later than the
                    ' reference is the earliest upcoming one. Events at exactly the reference
                    ' time, including the selected event itself, are skipped.
                    Me.lblNextEvent.Text = nextEvent.ParentEventStartDateTime.ToShortDateString & "  " & nextEvent.ParentEvent.ToString
                    Exit For
                End If
            Next


            ' add the charges
            Dim charItem As ucSummaryCaseChargeItem = Nothing
            Dim heightAdd As Integer = 0
            ' Starting at 2 makes the first row Silver, the second DarkGray, and so on
            ' alternating.
            Dim counter As Integer = 2
            For Each dc As cCaseCharge In (From x In Me._case.CaseCharges
                                            Order By x.ProsecutorSequenceNumber).ToList
                charItem = New ucSummaryCaseChargeItem
                charItem.CaseCharge = dc
                charItem.Dock = DockStyle.Top
                Me.pnlChargeControls.Controls.Add(charItem)
                ' With Dock set to Top, BringToFront places each new row below the earlier ones,
                ' so the charges read in prosecutor sequence order from top to bottom.
                charItem.BringToFront()
                ' Each row adds its height plus 6 px of spacing. For example, three rows of 30 px
                ' give a heightAdd of 108.
                heightAdd += charItem.Height + 6

                If counter Mod 2 <> 0 Then
                    charItem.pnlMain.BackColor = Color.DarkGray
                Else
                    charItem.pnlMain.BackColor = Color.Silver
                End If
                counter += 1

            Next

            ' The panel's current height is subtracted from both the base panel and the control
            ' before heightAdd is added. This way the control grows by exactly the height of the
            ' rows, and a rebuild undoes the growth from the previous run.
            Dim removeHeight As Integer = Me.pnlChargeControls.Height
            Me.pnlChargesBase.Height -= removeHeight
            Me.Height -= removeHeight

            Me.Height += heightAdd

            Me.pnlChargesBase.Height += heightAdd
            Me.pnlChargeControls.Height = heightAdd

            ' add the minutes now
            removeHeight = Me.pnlMinutes.Height
            Me.pnlMinutesBase.Height -= removeHeight
            Me.Height -= removeHeight

            Dim minutesText As String = Me._case.CourtMinutes(Me._case.ICPEventID)
            ' The string is split on both CR and LF with empty entries removed, so only non-blank
            ' lines are counted. For example, 20 lines give 320 px, which is above the 200 px cap,
            ' so the panel scrolls over 320 px and shows 200. Two lines give 32 px, which is
            ' raised to the 50 px minimum.
            Dim words As String() = minutesText.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            Dim size As Integer = Math.Max(words.Length * 16, 50)

            If size > 200 Then
                Me.PnlMinutesText.AutoScrollMinSize = New Size(0, size)
                size = 200
            Else
                Me.PnlMinutesText.AutoScrollMinSize = New Size(0, 0)
            End If
            ' The extra 10 px is padding around the minutes text.
            Me.pnlMinutesBase.Height += (size + 10)
            Me.Height += (size + 10)

            Me.txtMinutes.Text = minutesText
            Array.Resize(Of String)(words, 0)
            words = Nothing

            ' now do the bond buttons
            Dim bonds As List(Of cCaseBond) = (From x In Me.CaseObject.CaseBonds
                                               Where x.BondAmountAvailable > 0).ToList
            ' Only bonds with an available amount above zero get a button.
            If bonds.Count > 0 Then
                Dim bondButton As GlassButton = Nothing

                For Each cb As cCaseBond In bonds
                    bondButton = New GlassButton
                    bondButton.Size = New Size(146, 44)
                    Me.flpBondButtons.Controls.Add(bondButton)
                    bondButton.Text = cb.BondNumber & Environment.NewLine & FormatCurrency(cb.BondAmountAvailable, 2)
                    ' The Tag is how the click handler finds the bond for this button.
                    bondButton.Tag = cb
                    bondButton.BackColor = Color.FromArgb(55, 121, 205)
                    bondButton.Font = New Font("Micrsoft Sans Serif", 8.0!)
                    bondButton.ForeColor = Color.Black
                    AddHandler bondButton.Click, AddressOf HandleBondButtonClick
                Next
            End If
            Me.lblAmountOutstanding.Text = Me._case.CaseFees.TotalEffectiveAmountOutstanding().ToString("N")
        End If

    End Sub

    Private Sub ClearData()
        Dim oldButton As GlassButton

        ' dispose of existing state controls
        For Each wControl As Control In Me.pnlChargeControls.Controls.Cast(Of Control)().ToList()
            ' The list is copied first because disposing a child removes it from the collection
            ' that is being walked.
            wControl.Dispose()
        Next wControl
        Me.pnlChargeControls.Controls.Clear()

        Me.txtMinutes.Text = ""

        ' dispose of bond buttons
        oldButton = Nothing
        For Each oControl As Control In Me.flpBondButtons.Controls.Cast(Of Control)().ToList()
            oldButton = TryCast(oControl, GlassButton)
            If Not (oldButton Is Nothing) Then
                ' The handler and Tag are detached so the disposed button keeps no references to
                ' this control or to the bond.
                RemoveHandler oldButton.Click, AddressOf HandleBondButtonClick
            End If
            oControl.Tag = Nothing
            oControl.Dispose()
        Next oControl
        Me.flpBondButtons.Controls.Clear()

        Me.lblNextEvent.Text = ""
        Me.lblCaseNumber.Text = ""
        Me.lblAmountOutstanding.Text = ""
    End Sub

    Private Sub ucSummaryCaseItem_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Runs on disposal so the child controls are released and the case is no longer
        ' referenced.
        ClearData()
        Me._case = Nothing
    End Sub

#End Region

#Region " UI Events "
    Private Sub HandleBondButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim button As GlassButton = TryCast(sender, FENRIZA.Court.CourtControls.Touch.GlassButton)
        If Not (button Is Nothing) Then
            ' Clicks from a sender that is not a GlassButton, or from a button without a bond Tag,
            ' are ignored.
            Dim bond As cCaseBond = TryCast(button.Tag, cCaseBond)
            If Not (bond Is Nothing) Then
                RaiseEvent ReleaseBondClick(bond, EventArgs.Empty)
            End If
        End If
    End Sub

#End Region

End Class
