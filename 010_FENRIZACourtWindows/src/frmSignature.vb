' Collects a signature in a dialog, either by drawing on a panel when MySystem.TabletPC is set or
' through a Topaz SigPlusNET pad control otherwise. Both constructors call InitSignature, which
' fills pnlSignature with the matching surface. Load then tests the pad and closes the dialog with
' Cancel if the pad reports state 0. On OK, the drawing path captures the screen into _signature,
' while the pad path builds its image only when Signature is read. ApplyToAll and NotNecessary
' tell the caller about the checkbox and the Not Necessary button.
Imports Topaz
Imports Microsoft.Ink

Public Class frmSignature

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblExpectedSignature.Text = ExpectedSignature

        InitSignature()
    End Sub
    ''' <summary>
    ''' The prompt is stored before InitializeComponent so that Load can add it to the window
    ''' caption.
    ''' </summary>
    Public Sub New(ByVal prompt As String)
        _prompt = prompt
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblExpectedSignature.Text = ExpectedSignature

        InitSignature()
    End Sub
    Public Event ApplyToAll(ByVal bApplyToAll As Boolean)
    Public Event NotNecessary(ByVal bNotNecessary As Boolean)

    Dim strSig As String = String.Empty

    Private _ExpectedSignature As String = String.Empty
    Private _MultipleCases As Boolean = False
#Region " Property SigPlusNET1 "

    ''' <summary>
    ''' Set from CourtGlobal.SigPlusNet1_Global the first time InitSignature runs, and reused on any
    ''' later call.
    ''' </summary>
    Private WithEvents SigPlusNET1 As Topaz.SigPlusNET = Nothing
#End Region
    ''' <summary>
    ''' Starts True and is cleared only in Load when the pad reports state 0; InitSignature and
    ''' Signature both read it.
    ''' </summary>
    Private _tabletConnected As Boolean = True
    Private _ShowMultipleControls As Boolean = False

    Private _signature As Image
    Private _prompt As String = String.Empty
#Region " Property IsReady "

    ''' <summary>
    ''' With the pad, this becomes true once InitSignature has assigned SigPlusNET1, which happens
    ''' unless the global itself is Nothing.
    ''' </summary>
    Public ReadOnly Property IsReady() As Boolean
        Get
            If MySystem.TabletPC Then
                Return True
            Else
                Return SigPlusNET1 IsNot Nothing
            End If

        End Get
    End Property

#End Region

#Region " Property ShowMultipleControls "

    Public Property ShowMultipleControls() As Boolean
        Get
            Return _ShowMultipleControls
        End Get
        Set(ByVal Value As Boolean)
            _ShowMultipleControls = Value
            If ShowMultipleControls Then
                chkApplyToAll.Visible = True
            Else
                chkApplyToAll.Visible = False
            End If
        End Set
    End Property

#End Region

#Region " Property Signature "

    Public ReadOnly Property Signature() As Image
        Get


            If MySystem.TabletPC AndAlso _signature IsNot Nothing Then
                Return _signature
            ElseIf _tabletConnected Then
                ' If the pad holds no points, the blank resource image is returned instead of an
                ' empty render.
                If SigPlusNET1.NumberOfTabletPoints > 0 Then
                    ' The image is rendered by a second global control. It is cleared first so
                    ' earlier strokes cannot mix in, then given this pad's sig string and pen
                    ' widths, the justify mode from settings and a fixed 500 by 100 size.
                    CourtGlobal.SigPlusNet2ForImaging_Global.ClearTablet()

                    CourtGlobal.SigPlusNet2ForImaging_Global.SetSigString(SigPlusNET1.GetSigString())
                    CourtGlobal.SigPlusNet2ForImaging_Global.SetImagePenWidth(SigPlusNET1.GetImagePenWidth())
                    CourtGlobal.SigPlusNet2ForImaging_Global.SetDisplayPenWidth(SigPlusNET1.GetDisplayPenWidth())
                    CourtGlobal.SigPlusNet2ForImaging_Global.SetJustifyMode(CourtGlobal.Globals.Settings.SignaturePadJustifyMode)
                    CourtGlobal.SigPlusNet2ForImaging_Global.SetImageXSize(500)
                    CourtGlobal.SigPlusNet2ForImaging_Global.SetImageYSize(100)
                    Return (CourtGlobal.SigPlusNet2ForImaging_Global.GetSigImage)
                Else
                    Return My.Resources.party_signature_blank
                End If
            Else
                Return My.Resources.party_signature_blank
            End If
        End Get
    End Property

#End Region

    Public Property ExpectedSignature() As String
        Get
            Return _ExpectedSignature
        End Get
        Set(ByVal Value As String)
            ' The label updates as soon as the value is set; the constructors copy
            ' ExpectedSignature while it is still empty.
            Me._ExpectedSignature = Value
            Me.lblExpectedSignature.Text = Me._ExpectedSignature
        End Set
    End Property

    Public Sub InitSignature()
        Try
            ' The panel is emptied on every call so repeated calls do not stack surfaces; the
            ' ContainsKey check below also keeps the pad from being added twice.
            Me.pnlSignature.Controls.Clear()

            If SigPlusNET1 Is Nothing Then
                SigPlusNET1 = CourtGlobal.SigPlusNet1_Global
            End If

            If MySystem.TabletPC Then
                Surface = New Panel()
                Surface.BackColor = Color.White
                Surface.Dock = DockStyle.Fill
                Surface.Location = New Point(0, 0)

                Me.pnlSignature.Controls.Add(Surface)
                myRecognizers = New Recognizers()
                ' The ink collector is disabled and disposed in FormClosed.
                myInkCollector = New InkCollector(SurfaceInk.Handle)
                myInkCollector.Enabled = True
            Else
                ' Initialize the sig plus control and handle the possible errors
                SigPlusNET1.Dock = DockStyle.Fill
                SigPlusNET1.Location = New System.Drawing.Point(1, 1)
                SigPlusNET1.Name = "SigPlusNET1"
                SigPlusNET1.Size = New System.Drawing.Size(454, 114)
                SigPlusNET1.TabIndex = 0
                ' The panel turns white only while the tablet counts as connected; during
                ' construction this is always true, because Load has not run yet.
                Me.pnlSignature.BackColor = If(_tabletConnected, Color.White, Me.pnlSignature.BackColor)
                SigPlusNET1.BackColor = Me.pnlSignature.BackColor
                SigPlusNET1.Focus()
                If Not Me.pnlSignature.Controls.ContainsKey("SigPlusNET1") Then Me.pnlSignature.Controls.Add(SigPlusNET1)

                SigPlusNET1.BringToFront()
                ' ClearTablet wipes any strokes left on the reused control from an earlier
                ' signing.
                Me.SigPlusNET1.SetTabletState(1) '1 turns on the pad.
                Me.SigPlusNET1.ClearTablet()

                ' Unchecking raises ApplyToAll(False) through CheckedChanged if the box was
                ' checked. When InitSignature runs from a constructor, no handler can be attached
                ' yet, so these notifications reach listeners only on later calls.
                Me.chkApplyToAll.Checked = False
                RaiseEvent NotNecessary(False)
            End If
        Catch ex As Exception
            ' A failure does not propagate: the message fills the panel as a label and is logged
            ' as a warning.
            Dim msg As String = "Could not Start SigPlusNET: " & ex.Message
            Dim errorLabel As New Label
            errorLabel.Dock = DockStyle.Fill
            errorLabel.Text = msg
            Me.pnlSignature.Controls.Add(errorLabel)

            CourtGlobal.LogMessage(msg, ex, TraceEventType.Warning, False)
        End Try

    End Sub

    Private Sub chkApplyToAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyToAll.CheckedChanged
        RaiseEvent ApplyToAll(chkApplyToAll.Checked)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MySystem.TabletPC Then
            ClearDrawing()
        Else
            Me.SigPlusNET1.ClearTablet()
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If MySystem.TabletPC Then
            ' The bitmap is 2 pixels smaller than Surface in each direction. CopyFromScreen reads
            ' whatever is on screen at the panel's position offset by 12 pixels, so the form must
            ' be visible and uncovered at this moment.
            _signature = New Bitmap(Surface.Width - 2, Surface.Height - 2, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(_signature)
                g.CopyFromScreen(Me.PointToScreen(New Point(Surface.Location.X + 12, Surface.Location.Y + 12)), _
                                 New Point(0, 0), _
                                 Me.Surface.Size, _
                                CopyPixelOperation.SourceCopy)
            End Using

            ' Once no stroke is in progress, the ink and the drawn lines are cleared; _signature
            ' keeps the captured image.
            If Not myInkCollector.CollectingInk Then
                myInkCollector.Ink.DeleteStrokes(myInkCollector.Ink.Strokes)
                SurfaceInk.Refresh()
                ClearDrawing()
            End If

        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing on cancel stops the strokes from remaining on the reused pad control.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If MySystem.TabletPC Then
            ClearDrawing()
        Else
            Me.SigPlusNET1.ClearTablet()
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnNotNecessary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotNecessary.Click
        ' The button text holds the toggle state and is compared case-insensitively. A confirmed
        ' "Not Necessary" raises NotNecessary(True) and closes with OK; otherwise the click
        ' reverts to necessary and the dialog stays open.
        If String.Compare(Me.btnNotNecessary.Text, "Not Necessary", True) = 0 Then
            If MessageBox.Show("Are you sure you wish to make this signature unnecessary?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                RaiseEvent NotNecessary(True)
                Me.btnNotNecessary.Text = "Is Necessary"
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            RaiseEvent NotNecessary(False)
            Me.btnNotNecessary.Text = "Not Necessary"
        End If
        Me.btnNotNecessary.Refresh()
    End Sub

    Private Sub frmSignature_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The pad control is detached by key so it is not disposed along with this form's
        ' controls.
        If Me.pnlSignature.Controls.ContainsKey("SigPlusNET1") Then Me.pnlSignature.Controls.RemoveByKey("SigPlusNET1")
        If myInkCollector IsNot Nothing Then
            myInkCollector.Enabled = False
            myInkCollector.Dispose()
            myInkCollector = Nothing
        End If
    End Sub
    Private Sub frmSignature_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not MySystem.TabletPC Then
            ' ComTest mode is entered before switching the pad on, so that GetTabletState can show
            ' whether it answers; 0 means no connection. After Close the remaining setup lines
            ' below still run.
            Me.SigPlusNET1.SetTabletComTest(1)
            ' Put SigPlusNET Control in the Test Mode
            Me.SigPlusNET1.SetTabletState(1)
            If Me.SigPlusNET1.GetTabletState() = 0 Then
                MessageBox.Show("Sign Tablet is not connected. Please check connection before continuing.", "Failed To Initialize Signature Pad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.SigPlusNET1.SetTabletComTest(0)
                _tabletConnected = False

                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                Me.Close()
            End If
            Me.SigPlusNET1.SetTabletComTest(0)
            ' Both pen widths are 10 and justify mode is 0 here. Signature copies these pen widths
            ' but replaces the justify mode with the configured value.
            Me.SigPlusNET1.SetImagePenWidth(10)
            Me.SigPlusNET1.SetDisplayPenWidth(10)
            Me.SigPlusNET1.ClearTablet()
            Me.SigPlusNET1.SetJustifyMode(0)
        End If


        strSig = ""
        ' For example, a prompt of " Defendant " adds "  For: Defendant" to the caption; a blank
        ' or Nothing prompt leaves the caption as it is.
        If _prompt IsNot Nothing AndAlso _prompt.Trim() <> String.Empty Then Me.Text &= "  For: " & _prompt.Trim()
    End Sub


    Private myInkCollector As InkCollector

    ''' <summary>
    ''' Lines drawn through CreateGraphics are not repainted, so invalidating Surface and its
    ''' children erases them. The point list and previous point are reset so the next stroke starts
    ''' fresh.
    ''' </summary>
    Private Sub ClearDrawing()
        points.Clear()
        _prev = New Point()
        Surface.Invalidate(True)
        SurfaceInk.Refresh()
    End Sub

    Private myRecognizers As Recognizers

    Private WithEvents Surface As Panel
    Private points As New List(Of Point)
    Private _prev As Point
    Private _drawing As Boolean = False
    ''' <summary>
    ''' Each press starts a stroke at the pointer. MouseMove then draws segments from _prev until
    ''' MouseUp clears _drawing.
    ''' </summary>
    Private Sub Surface_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Surface.MouseDown
        _prev = e.Location
        points.Add(e.Location)
        _drawing = True
    End Sub
    Private Sub Surface_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Surface.MouseUp
        _drawing = False
    End Sub
    Private Sub Surface_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Surface.MouseMove
        If (_drawing = True) Then
            ' Each move draws a 3-pixel black segment from the last point to the current one
            ' straight onto the panel. For example, moving from (10,10) to (14,12) draws that one
            ' segment and records (14,12) as the new _prev.
            Using p As Pen = New Pen(Color.Black, 3)
                Using g As Graphics = Surface.CreateGraphics()
                    g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                    g.InterpolationMode = Drawing2D.InterpolationMode.High
                    g.DrawLine(p, _prev, e.Location)
                    points.Add(e.Location)
                    _prev = e.Location
                End Using
            End Using
        End If
    End Sub

End Class
