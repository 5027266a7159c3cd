' A user control for editing a case style string, with a reset checkbox shown only when a case
' object was assigned before the control loaded. Toggling the box fills the text from the case
' object, and callers read the edited text and the box's state back through properties.
Imports FENRIZA.Court.Business

Public Class ucEditCaseStyleText

#Region "Members and Objects"

    Private _CaseObject As cCase = Nothing

#End Region

#Region "Constructors"

    Public Sub New()

        CaseObject = Nothing
        InitializeComponent()

    End Sub

#End Region

#Region "Properties"

    Public Property CaseStyle() As String
        Get
            Return Me.txtEditCaseStyle.Text
        End Get
        Set(ByVal value As String)
            Me.txtEditCaseStyle.Text = value
        End Set
    End Property

    Public Property CaseObject() As cCase
        Get
            Return _CaseObject
        End Get
        Set(ByVal value As cCase)
            _CaseObject = value
        End Set
    End Property

    Public ReadOnly Property ResetCaseStyle() As Boolean
        Get
            Return Me.chkReset.Checked
        End Get
    End Property

#End Region

#Region "Form Level Properties"

    Private Sub ucEditCaseStyleText_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        CaseObject = Nothing
    End Sub

    Private Sub ucEditCaseStyleText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Visibility is set once at load; the checkbox handler reads CaseObject, so the box stays
        ' hidden when no case is attached.
        Me.chkReset.Visible = Not CaseObject Is Nothing
    End Sub

#End Region

    Private Sub chkReset_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReset.CheckedChanged
        If Me.chkReset.Checked Then
            ' Either branch overwrites whatever the user had typed in the text box.
            Me.txtEditCaseStyle.Text = CaseObject.GetCaseStyle
        Else
            Me.txtEditCaseStyle.Text = CaseObject.CaseStyle
        End If
    End Sub

End Class
