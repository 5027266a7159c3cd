''' <summary>
''' Picker dialog whose combo box is exposed through DropDown for the caller to fill and read, with
''' a prompt label the caller can set.
''' </summary>
Public Class frmPickParty

    Public Sub New()
        InitializeComponent()

    End Sub

    Public ReadOnly Property DropDown() As System.Windows.Forms.ComboBox
        Get
            Return cmbMergeToParty
        End Get
    End Property

    Public Property LabelText() As String
        Get
            Return lblPleaseSelect.Text
        End Get
        Set(ByVal value As String)
            lblPleaseSelect.Text = value
        End Set
    End Property

End Class
