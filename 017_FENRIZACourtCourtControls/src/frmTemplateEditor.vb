' Hosts a ucTemplateEditor that fills the form's panel, and settles its template when the form
' closes. A DialogResult other than OK reverts each template object and then the template; OK
' saves only what reports dirty.
Imports FENRIZA.SharedRemoting
Public Class frmTemplateEditor
    ''' <summary>
    ''' Private, so callers outside the class must pass a template through the other constructor.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
    End Sub
    Public Sub New(ByVal pTemplate As Business.cTemplate)
        InitializeComponent()

        _TemplateEd = New ucTemplateEditor(pTemplate)
        _TemplateEd.Dock = DockStyle.Fill
        pnlTemplateEd.Controls.Add(_TemplateEd)

    End Sub


    ''' <summary>
    ''' Gets the TemplateEditor control used on the form
    ''' </summary>
    Public ReadOnly Property TemplateEditor() As ucTemplateEditor
        Get
            Return _TemplateEd
        End Get
    End Property


    ''' <summary>
    ''' List of Source Objects to Set for the Template Editor
    ''' </summary>
    <System.ComponentModel.Description("List of Source Objects to Apply to this Template Editor Form"), _
    System.ComponentModel.Category("FENRIZA Templates")> _
        Public ReadOnly Property SourceObjects() As System.Collections.ArrayList
        Get
            Return TemplateEditor.SourceObjects
        End Get
    End Property

    Private _TemplateEd As ucTemplateEditor = Nothing

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub frmTemplateEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With no template, nothing is reverted or saved, whatever the dialog result.
        If Not _TemplateEd.Template Is Nothing Then
            If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
                'didn't want to save.  Need to set everything back to the original condition
                For Each pTemplateobject As Business.cTemplateObject In _TemplateEd.Template.TemplateObjects
                    pTemplateobject.Revert()
                Next
                _TemplateEd.Template.Revert()
            Else
                ' The template objects' save depends on the template's IsDirty flag, not on each
                ' object's own state.
                If _TemplateEd.Template.IsDirty Then
                    _TemplateEd.Template.TemplateObjects.Save()
                    _TemplateEd.Template.Save()
                End If
                ' Field defaults are checked and saved separately, even when the template itself
                ' was not dirty.
                If CourtControlsGlobals.Globals.FieldDefaults_IsDirty() Then
                    CourtControlsGlobals.Globals.FieldDefaults_Save()
                End If
            End If
        End If

    End Sub
End Class
