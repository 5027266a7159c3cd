' Runs a signature capture dialog. When MySystem.TabletPC is true the user draws with mouse or pen
' on a plain panel; otherwise a Topaz SigPlusNET pad control shared through GlobalSig is used.
' Each constructor runs InitializeComponent and then InitSignature, and on tablet PCs the
' byte-array constructor also shows an earlier signature as the panel background. Load turns the
' pad on and closes with Cancel if no tablet answers. After OK, Cancel or Not Necessary sets
' DialogResult, the caller reads Signature, while the ApplyToAll and NotNecessary events report
' the checkbox and button state.
Option Explicit On
Public Class frmSignature
    Private strSig As String = String.Empty
    Private _ExpectedSignature As String = String.Empty
    Private _MultipleCases As Boolean = False

    Private WithEvents SigPlusNET1 As Topaz.SigPlusNET = Nothing
    ''' <summary>
    ''' Starts True and is set False only by Load when the pad reports state 0, which makes
    ''' Signature return a blank bitmap.
    ''' </summary>
    Private _tabletConnected As Boolean = True

    'this is only used with the laptop
    Private _ShowMultipleControls As Boolean = False
    Private _signature As Image

    Private _prompt As String = String.Empty

    Public Sub New()
        Me.InitializeComponent()
        ' _ExpectedSignature is still empty here, so the label only shows text once the
        ' ExpectedSignature setter runs.
        Me.lblExpectedSignature.Text = Me.ExpectedSignature
        Me.InitSignature()
    End Sub

    Public Sub New(ByVal prompt As String)
        _prompt = prompt
        Me.InitializeComponent()
        Me.lblExpectedSignature.Text = Me.ExpectedSignature
        Me.InitSignature()
    End Sub

    Public Sub New(ByVal prompt As String, ByVal img As Byte())
        _prompt = prompt
        ' Passing Nothing for img makes the MemoryStream constructor throw before any control
        ' exists.
        Dim ms As New IO.MemoryStream(img)
        _signature = Image.FromStream(ms)
        Me.InitializeComponent()
        Me.lblExpectedSignature.Text = Me.ExpectedSignature
        ' InitSignature must come before SetDefaultSig because SetDefaultSig draws into the
        ' Surface panel that InitSignature creates.
        Me.InitSignature()
        Me.SetDefaultSig()
        ' The stream is disposed only after SetDefaultSig has copied and disposed the image, since
        ' an image from Image.FromStream needs its stream while in use.
        ms.Dispose()
    End Sub

#Region "SigPad Properties"

    Public Event ApplyToAll(ByVal bApplyToAll As Boolean)
    Public Event NotNecessary(ByVal bNotNecessary As Boolean)

    Public ReadOnly Property IsReady() As Boolean
        Get
            ' On a tablet PC nothing needs connecting, so the form counts as ready; otherwise it
            ' is ready once InitSignature has taken the global pad control.
            If MySystem.TabletPC() Then
                Return True
            Else
                Return Me.SigPlusNET1 IsNot Nothing
            End If
        End Get
    End Property

    Public Property ShowMultipleControls() As Boolean
        Get
            Return _ShowMultipleControls
        End Get
        Set(ByVal value As Boolean)
            _ShowMultipleControls = value
            If _ShowMultipleControls Then
                Me.chkApplyToAll.Visible = True
            Else
                Me.chkApplyToAll.Visible = False
            End If
        End Set
    End Property

    Public ReadOnly Property Signature() As Image
        Get
            ' SetDefaultSig disposes the preloaded image and sets it to Nothing, so this branch
            ' only returns an image captured by btnOk.
            If MySystem.TabletPC() AndAlso _signature IsNot Nothing Then
                Return _signature
            ElseIf _tabletConnected Then
                ' The pad's strokes are copied as a signature string into the second global
                ' instance, which renders them into a 500 by 100 image with justify mode 1, while
                ' the visible pad keeps justify mode 0 from Load.
                If Me.SigPlusNET1.NumberOfTabletPoints() > 0 Then
                    GlobalSig.SigPlusNet2ForImaging_Global.ClearTablet()
                    GlobalSig.SigPlusNet2ForImaging_Global.SetSigString(Me.SigPlusNET1.GetSigString())
                    GlobalSig.SigPlusNet2ForImaging_Global.SetImagePenWidth(Me.SigPlusNET1.GetImagePenWidth())
                    GlobalSig.SigPlusNet2ForImaging_Global.SetDisplayPenWidth(Me.SigPlusNET1.GetDisplayPenWidth())
                    GlobalSig.SigPlusNet2ForImaging_Global.SetJustifyMode(1)
                    GlobalSig.SigPlusNet2ForImaging_Global.SetImageXSize(500)
                    GlobalSig.SigPlusNet2ForImaging_Global.SetImageYSize(100)
                    Return GlobalSig.SigPlusNet2ForImaging_Global.GetSigImage()
                Else
                    ' A blank bitmap of the same 500 by 100 size is returned when nothing was
                    ' signed, so callers always get an image.
                    Return New Bitmap(500, 100)
                End If
            Else
                Return New Bitmap(500, 100)
            End If
        End Get
    End Property

#End Region

    Public Property ExpectedSignature() As String
        Get
            Return _ExpectedSignature
        End Get
        Set(ByVal value As String)
            _ExpectedSignature = value
            Me.lblExpectedSignature.Text = _ExpectedSignature

        End Set
    End Property

    Public Sub InitSignature()
        Try
            ' Clearing first means a repeat call replaces the surface instead of stacking a second
            ' one.
            Me.pnlSignature.Controls.Clear()

            If Me.SigPlusNET1 Is Nothing Then
                ' The same control instance is shared by every form, so the panel can hold it only
                ' while this form is open; FormClosed removes it again.
                Me.SigPlusNET1 = GlobalSig.SigPlusNet1_Global
            End If

            If MySystem.TabletPC Then
                Me.Surface = New Panel
                Me.Surface.BackColor = Color.White
                Me.Surface.Dock = DockStyle.Fill
                Me.Surface.Location = New Point(0, 0)

                Me.pnlSignature.Controls.Add(Me.Surface)

                myRecognizers = New Microsoft.Ink.Recognizers()
                myInkCollector = New Microsoft.Ink.InkCollector(SurfaceInk.Handle)
                myInkCollector.Enabled = True

            Else
                Me.SigPlusNET1.Dock = DockStyle.Fill
                Me.SigPlusNET1.Location = New System.Drawing.Point(1, 1)
                Me.SigPlusNET1.Name = "SigPlusNET1"
                Me.SigPlusNET1.Size = New System.Drawing.Size(454, 114)
                Me.SigPlusNET1.TabIndex = 0
                ' The key check stops the shared control from being added twice when InitSignature
                ' runs more than once.
                If Not Me.pnlSignature.Controls.ContainsKey("SigPlusNET1") Then
                    Me.pnlSignature.Controls.Add(Me.SigPlusNET1)
                End If
                Me.SigPlusNET1.BringToFront()

                Me.SigPlusNET1.SetTabletState(1)
                Me.SigPlusNET1.ClearTablet()
                ' Unchecking raises CheckedChanged, and so ApplyToAll(False), only if the box was
                ' checked.
                Me.chkApplyToAll.Checked = False
                ' When reached from a constructor no handler can be attached yet, so this reset is
                ' only heard on later public calls.
                RaiseEvent NotNecessary(False)
            End If
        Catch ex As Exception
            Dim msg As String = "Could not Start SigPlusNET: " & ex.Message
            Dim lbl As New Label
            lbl.Dock = DockStyle.Fill
            lbl.Text = msg
            Me.pnlSignature.Controls.Add(lbl)
            ' The failure text stays in the panel as a label, and the error is rethrown wrapped so
            ' the caller still sees it.
            Throw New Exception("InitSignature", ex)
        End Try
    End Sub

    Private Sub chkApplyToAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApplyToAll.CheckedChanged
        RaiseEvent ApplyToAll(chkApplyToAll.Checked)
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MySystem.TabletPC Then
            Me.ClearDrawing()
        Else
            Me.SigPlusNET1.ClearTablet()
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If MySystem.TabletPC Then
            ' The screen is read back because the strokes exist only on screen; the bitmap is 2
            ' pixels smaller per side, so a 454 by 114 surface gives 452 by 112 and the copy is
            ' clipped to that.
            _signature = New Bitmap(Me.Surface.Width - 2, Me.Surface.Height - 2, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Using g As Graphics = Graphics.FromImage(_signature)
                ' The capture starts 12 pixels right of and below the surface location, converted
                ' to screen coordinates.
                g.CopyFromScreen(Me.PointToScreen(New Point(Me.Surface.Location.X + 12, Me.Surface.Location.Y + 12)), New Point(0, 0), Me.Surface.Size, CopyPixelOperation.SourceCopy)
            End Using

            ' Clearing runs only after the capture, since clearing first would copy an empty
            ' surface.
            If (Not myInkCollector.CollectingInk) Then
                myInkCollector.Ink.DeleteStrokes(myInkCollector.Ink.Strokes)
                Me.SurfaceInk.Refresh()
                Me.ClearDrawing()
            End If

        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If MySystem.TabletPC Then
            Me.ClearDrawing()
        Else
            Me.SigPlusNET1.ClearTablet()
        End If
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnNotNecessary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotNecessary.Click

        ' The button text holds the state, so this branch switches to not necessary and the other
        ' switches back; the comparison ignores case.
        If String.Compare(Me.btnNotNecessary.Text, "Not Necessary", True) = 0 Then
            If MessageBox.Show("Are you sure you wish to make this signature unnecessary?", "Confirm Action", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Only the switch to not necessary asks for confirmation, and it ends the dialog
                ' with OK; switching back leaves the dialog open.
                RaiseEvent NotNecessary(True)
                Me.btnNotNecessary.Text = "Is Necessary"
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            RaiseEvent NotNecessary(False)
            Me.btnNotNecessary.Text = "Not Necessary"
        End If
        Me.btnNotNecessary.Refresh()

    End Sub

    Private Sub frmSignature_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Detaching the shared pad control lets the next form add it to its own panel.
        If Me.pnlSignature.Controls.ContainsKey("SigPlusNET1") Then
            Me.pnlSignature.Controls.RemoveByKey("SigPlusNET1")
        End If
        If myInkCollector IsNot Nothing Then
            myInkCollector.Enabled = False
            myInkCollector.Dispose()
            myInkCollector = Nothing
        End If
    End Sub

    Private Sub frmSignature_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not MySystem.TabletPC() Then
            Me.SigPlusNET1.SetTabletComTest(1)
            Me.SigPlusNET1.SetTabletState(1) 'seems to turn on 1 meaning on 0 off
            ' A state of 0 after asking for 1 is taken as no tablet connected.
            If (Me.SigPlusNET1.GetTabletState() = 0) Then
                MessageBox.Show("Sign Tablet is not connected. Please check connection before continuing.", "Failed To Initialize Signature Pad", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.SigPlusNET1.SetTabletComTest(0)

                _tabletConnected = False
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                ' Close does not leave this handler, so the pen and justify settings below still
                ' run before the form closes.
                Me.Close()
            End If
            Me.SigPlusNET1.SetTabletComTest(0)
            Me.SigPlusNET1.SetImagePenWidth(10)
            Me.SigPlusNET1.SetDisplayPenWidth(10)
            Me.SigPlusNET1.ClearTablet()
            Me.SigPlusNET1.SetJustifyMode(0) 'set modes to top left image
        End If
        strSig = ""

        ' A prompt of Nothing or only blanks leaves the title as it is; otherwise the trimmed
        ' prompt is added after the title.
        If _prompt IsNot Nothing AndAlso _prompt.Trim() <> String.Empty Then
            Me.Text = Me.Text & "  For: " & _prompt.Trim()
        End If
    End Sub

    Private Sub SetDefaultSig()
        If MySystem.TabletPC AndAlso _signature IsNot Nothing Then
            Using p As New Pen(Color.Black, 3)
                ' The surface is not on screen yet, so the image goes into its background, which
                ' each paint shows until Clear.
                Me.Surface.BackgroundImageLayout = ImageLayout.None
                ' A new bitmap copy is used because _signature is disposed just below, and the
                ' background stays on screen until ClearDrawing removes it.
                Me.Surface.BackgroundImage = New Bitmap(_signature.Width, _signature.Height)
                Using g As Graphics = Graphics.FromImage(Me.Surface.BackgroundImage)
                    g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                    g.InterpolationMode = Drawing2D.InterpolationMode.High

                    g.DrawImage(_signature, New Point(0, 0))
                End Using
            End Using
        End If
        ' The image is disposed on both paths, so on a non-tablet machine the preloaded signature
        ' is simply dropped.
        If _signature IsNot Nothing Then _signature.Dispose()
        _signature = Nothing
    End Sub

#Region "Tablet PC"
    Private WithEvents Surface As Panel
    Dim myInkCollector As Microsoft.Ink.InkCollector
    Dim myRecognizers As Microsoft.Ink.Recognizers

    ''' <summary>
    ''' Holds every point from every stroke in one list with no stroke break; ClearDrawing empties
    ''' it.
    ''' </summary>
    Dim points As List(Of Point) = New List(Of Point)()
    Private _prev As Point
    Private _drawing As Boolean = False

    Private Sub ClearDrawing()
        Me.points.Clear()
        Me._prev = New Point()
        ' Removing the background also removes any preloaded default signature, and the invalidate
        ' repaints away the lines drawn straight to the screen.
        Me.Surface.BackgroundImage = Nothing
        Me.Surface.Invalidate(True)
        Me.SurfaceInk.Refresh()
    End Sub

    Private Sub Surface_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Surface.MouseDown
        ' Each stroke starts at the press point, so the first line segment joins that point and
        ' the next mouse position.
        Me._prev = e.Location
        Me.points.Add(e.Location)
        Me._drawing = True
    End Sub

    Private Sub Surface_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Surface.MouseUp
        Me._drawing = False
    End Sub

    Private Sub Surface_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Surface.MouseMove
        If Me._drawing Then
            Using p As New Pen(Color.Black, 3)
                Using g As Graphics = Surface.CreateGraphics
                    g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                    g.InterpolationMode = Drawing2D.InterpolationMode.High

                    ' Lines go straight to the screen through CreateGraphics and are kept in no
                    ' image, which is why btnOk copies the screen and any repaint erases them.
                    g.DrawLine(p, Me._prev, e.Location)
                    Me.points.Add(e.Location)
                    Me._prev = e.Location
                End Using
            End Using
        End If
    End Sub

#End Region

End Class
