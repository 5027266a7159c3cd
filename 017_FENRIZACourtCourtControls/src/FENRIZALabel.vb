''' <summary>
''' A control that shows a value through an inner translated text box, such as the charge cell
''' editor of a new case's charge grid: hosts reach the box through TextBox.
''' </summary>
Public MustInherit Class FENRIZALabel
    Inherits System.Windows.Forms.UserControl

    ''' <summary>The translated text box that the control shows.</summary>
    Public MustOverride ReadOnly Property TextBox As FENRIZAIndTranslatedTextBox

End Class
