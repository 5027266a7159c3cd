' Lets a user view and edit the sound setting stored in one lookup's LookupKey as "sound|number".
' Assigning Lookup fills the combo box and text box from that key. NewLookupKey reads them back
' into the same format. The Play button previews the selected sound.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

Public Class ucRequestSound

    Private _lookup As cLookup = Nothing
    Public Sub New(lu As Business.cLookup)

        ' This call is required.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Lookup = lu

    End Sub

    Public Property Lookup() As cLookup
        Get
            Return Me._lookup
        End Get
        Set(ByVal value As cLookup)
            Me._lookup = value
            ' Runs on every assignment, including the one in the constructor, so the controls
            ' always reflect the current lookup.
            SetupDisplay()
        End Set
    End Property

    Public ReadOnly Property NewLookupKey() As String
        Get
            ' The key is returned only when the sound is a listed item other than "none" and the
            ' number is positive; otherwise it is an empty string, which SetupDisplay shows as
            ' "none" and 0.
            Select Case True
                Case Me.cboSoundName.Text <> "none" _
                  AndAlso Me.cboSoundName.Items.Contains(Me.cboSoundName.Text) _
                  AndAlso CIntFromObj(Me.txtFrequency.Text) > 0
                    Return String.Format("{0}|{1}", Me.cboSoundName.Text, Me.txtFrequency.Text)
                Case Else
                    Return String.Empty
            End Select
        End Get

    End Property

    Private Sub SetupDisplay()
        Me.lblCode.Text = Me.Lookup.Description
        If Me.Lookup.LookupKey.Length > 0 Then
            Dim vals() As String = Split(Me.Lookup.LookupKey, "|")
            If vals.Length = 2 Then
                Me.cboSoundName.Text = vals(0)
                Me.txtFrequency.Text = vals(1)
            Else
                ' A malformed key is shown as "none" with 0, the same as an empty one.
                Me.cboSoundName.Text = "none"
                Me.txtFrequency.Text = "0"
            End If
        Else
            Me.cboSoundName.Text = "none"
            Me.txtFrequency.Text = "0"
        End If
    End Sub

    Private Sub ucRequestSound_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtFrequency_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtFrequency.Validating

        Dim val As Integer = 0

        If Not (Int32.TryParse(Me.txtFrequency.Text, val) _
          AndAlso val > 0) Then

            MessageBox.Show("Please input a valid integer greater than 0." _
              , "Invalid Integer", MessageBoxButtons.OK _
              , MessageBoxIcon.Warning)
            ' Cancelling keeps focus in the text box until the value is valid.
            e.Cancel = True
        Else
            ' Rewriting the parsed value normalises the text, for example "007" becomes "7".
            Me.txtFrequency.Text = Math.Abs(val).ToString
        End If

    End Sub

    Private Sub btnPlay_Click(sender As Object, e As EventArgs) Handles btnPlay.Click
        Dim name As String = Me.cboSoundName.Text

        ' Names are matched exactly as written here, so the combo items must use the same
        ' spellings; any other name plays nothing.
        Select Case name
            Case "Asterik"
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Asterisk)
            Case "Beep"
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
            Case "Exclamation"
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)
            Case "Hand"
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
            Case "Question"
                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Question)
        End Select

    End Sub
End Class
