' Builds a vertical column of buttons, one per final plea in the court lookup table, and lets the
' user press one to choose it. Each button's name carries the plea code and its Tag carries the
' pressed state. item_selected keeps at most one button pressed while recording its code in
' _selected. Opened from the docket, only the GUILTY and NOLO-CONTENDERE rows are shown. OK
' returns OK with the code in Plea when a plea is pressed, and Cancel otherwise.
Imports CourtConstants
Public Class frmSelectPlea

    Private _selected As String = String.Empty
    Private _fromDocket As Boolean = False

    Public Sub New(Optional ByVal fromDocket As Boolean = False)
        MyBase.New()
        InitializeComponent()
        _fromDocket = fromDocket
        ' LoadSelections runs after InitializeComponent because it adds buttons to Panel1 and
        ' resizes the form.
        LoadSelections()
    End Sub

    Public ReadOnly Property Plea() As String
        Get
            ' Returns a plea code, not its description; it is empty when nothing is pressed.
            Return _selected
        End Get
    End Property

    Private Sub LoadSelections()
        Using dt As DataTable = CourtGlobal.Globals.Lookups.CourtFinalPlea.ToTable
            Dim ln As DataRow
            Dim btnPlea As Button
            Dim loc As New Point(3, 3)
            Dim bCanAdd As Boolean = True
            For row As Integer = 0 To dt.Rows.Count - 1
                bCanAdd = True
                ln = dt.Rows(row)
                btnPlea = GetSelectionButton(ln("Code").ToString, ln("Description").ToString)
                btnPlea.Location = loc
                'If the values need to be trimmed based on teh docket plea, then
                'This is where to do it.
                If _fromDocket Then
                    'Only Guilty and Nolo will show on the docket page.
                    If String.Compare("GUILTY", ln("Description").ToString, True) = 0 _
                                        Or String.Compare("NOLO-CONTENDERE", ln("Description").ToString, True) = 0 Then
                        bCanAdd = True
                    Else
                        bCanAdd = False
                    End If
                Else
                    bCanAdd = True
                End If

                ' Buttons start at (3,3), and each added one moves the next down by its height
                ' plus 6, so 23-pixel buttons land at Y 3, 32 and 61. Filtered rows never advance
                ' loc, so no gaps appear.
                If bCanAdd Then
                    Panel1.Controls.Add(btnPlea)
                    loc.X = 3
                    loc.Y = loc.Y + (btnPlea.Height + 6)
                    If loc.Y > 3 Then
                        ' The form grows by the same 29 pixels per added button, keeping the whole
                        ' column visible.
                        Me.Height = Me.Height + btnPlea.Height + 6
                    End If

                End If

            Next
        End Using
    End Sub

    Private Function GetSelectionButton(ByVal code As String, ByVal description As String) As Button
        ' Tag starts as False so Convert.ToBoolean in item_selected reads a pressed flag, and the
        ' plea_ prefix in the name is how the code is recovered on click.
        Dim btnPlea As New Button With {.BackColor = Colors.ContrastBlue,
                                        .FlatStyle = FlatStyle.Flat,
                                        .Name = String.Format("plea_{0}", code),
                                        .Size = New System.Drawing.Size(155, 23),
                                        .Text = description.ToUpper,
                                        .Tag = False,
                                        .TextAlign = ContentAlignment.MiddleLeft,
                                        .UseVisualStyleBackColor = False
                                        }
        btnPlea.FlatAppearance.BorderColor = Colors.BorderBlue
        btnPlea.FlatAppearance.MouseDownBackColor = Colors.MediumOrange
        btnPlea.FlatAppearance.MouseOverBackColor = Colors.LightOrange
        AddHandler btnPlea.Click, AddressOf item_selected

        Return btnPlea
    End Function

    Private Sub item_selected(sender As Object, e As EventArgs)
        Dim btnSelection As Button = DirectCast(sender, Button)
        'Toggle between normal and pressed.
        If Convert.ToBoolean(btnSelection.Tag) = True Then
            _selected = String.Empty
            btnSelection.Tag = False
            btnSelection.BackColor = Colors.ContrastBlue
        Else
            ' Takes the text after the first underscore of the name, so plea_G gives G.
            _selected = btnSelection.Name.Split("_".ToCharArray)(1)
            ' At most one button is pressed at a time, so the loop stops after releasing the first
            ' pressed one it finds.
            For Each ctl As Control In Panel1.Controls
                If TypeOf ctl Is Button Then

                    If Convert.ToBoolean(DirectCast(ctl, Button).Tag) = True Then
                        DirectCast(ctl, Button).Tag = False
                        DirectCast(ctl, Button).BackColor = Colors.ContrastBlue
                        Exit For
                    End If
                End If
            Next
            btnSelection.Tag = True
            btnSelection.BackColor = Colors.MediumOrange
        End If
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        ' Blank or whitespace-only selections give Cancel, so callers read Plea only after OK.
        If _selected.Trim.Length = 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
