' Hosts a validation editor control for one cFieldDefault and titles the dialog with that field's
' table and field names. On OK, it saves the editor, copies its condition text into the field
' default, exposes that text through Result and then saves the field default.
Imports FENRIZA.Court.Business

Public Class frmValidationEditor

    Private _uc As ucValidationEditor = Nothing
    Private _Result As String = String.Empty
    Public Sub New(fd As cFieldDefault)
        ' This call is required by the Windows Form Designer.  
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.  
        SetupDisplay(fd)
    End Sub

    Private Sub SetupDisplay(fd As cFieldDefault)
        ' The editor is created only while the panel is empty, but the caption is formatted on
        ' every call.
        If pnlControl.Controls.Count = 0 Then
            _uc = New ucValidationEditor(fd)
            _uc.Dock = DockStyle.Fill
            pnlControl.Controls.Add(_uc)
        End If
        ' The designer caption acts as a format string: {0} receives the table name and {1} the
        ' field name.
        Me.Text = String.Format(Me.Text, fd.FieldTableName, fd.FieldName)

    End Sub

    Public ReadOnly Property Editor() As ucValidationEditor
        Get
            Return _uc
        End Get
    End Property
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not Editor Is Nothing Then
            ' The editor is saved before its conditions are read back, and FieldDefault.Save runs
            ' last, so it stores the copied text.
            Editor.Save(True)
            Editor.FieldDefault.ValidationConditions = Editor.FieldDefaultValidationContitions()
            Result = Editor.FieldDefault.ValidationConditions
            Editor.FieldDefault.Save()
        End If
        ' OK is returned even without an editor, and Result then stays empty.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Public Property Result As String
        Get
            Return _Result
        End Get
        Set(value As String)
            _Result = value
        End Set
    End Property

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
