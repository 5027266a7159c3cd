' Wraps a CourtTranslatedTextBox in a user control, exposes it through TextBox, and writes each
' validated translation's value back onto that box.
Imports System.Windows.Forms
Imports FENRIZA.DradaNo

Public Class ucTranslatedTextBox

    Private Sub fenrizaTextBox_ValidateTranslation(sender As Object, e As DradaNo.ValidateTranslationEventArgs) Handles fenrizaTextBox.ValidateTranslation
        Me.fenrizaTextBox.Value = e.Value

    End Sub


    Public ReadOnly Property TextBox() As CourtTranslatedTextBox
        Get
            Return Me.fenrizaTextBox
        End Get
    End Property

End Class
