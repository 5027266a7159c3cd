' Part of the admin form: clicking the add-template button opens a Word editor on a new document
' template, a closed editor is dropped from the form's editor collection, and a serializable
' container holds a parent table and a child table with the field names that link them.
Imports System.Data.SqlClient
Imports CourtConstants.GlobalConstants
Imports CourtDataLayer
Imports CourtGlobalsCode
Imports CourtGlobalsInterfaces
Imports FENRIZA.Core
Imports FENRIZA.CourtWin.Base
Imports FENRIZA.Court.Windows.Base
Imports FENRIZA.Court.Business
Imports FENRIZA.Core.SystemTypes
Imports FENRIZA.DradaNo
Imports ViewState

Partial Public Class frmAdmin
  Inherits FENRIZA.DradaNo.FENRIZAForm
  Implements ICourtWinForm

#Region "Declarations"

  ''' <summary>
  ''' The sender must be a frmWordEditor, or the DirectCast throws InvalidCastException.
  ''' </summary>
  Private Sub Editor_Closed(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim editor As frmWordEditor = DirectCast(sender, frmWordEditor)
    Me._editors.Remove(editor)
  End Sub

#End Region

  Private Sub AddTemplateButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddTemplateButton.Click
    ' The new template is built from CourtGlobal's shared database and globals objects.
    Dim newTemplate = New cDocumentTemplate(CourtGlobal.Database, CourtGlobal.Globals)
    Dim editor As New frmWordEditor(newTemplate)
    editor.Show()
  End Sub

#Region "Admin Clipboard Functionality"
''' <summary>
''' Used to hold parent-child information during an AdminClipboard copy\paste operation
''' </summary>
  <Serializable()> Public Class AdminClipboardContainer

    Public IsChild As Boolean = False
    ''' <summary>
    ''' DataTable supports serialization, so both tables can go with the Serializable container.
    ''' </summary>
    Public ParentDataTable As DataTable
    Public ChildDataTable As DataTable
    Public ParentIDFieldName As String = ""
    Public ChildIDFieldName As String = ""
    Public ChildParentLinkFieldName As String = ""
    Public ParentTableName As String = ""
    Public ChildTableName As String = ""

    ''' <summary>
    ''' Because the names default to empty strings, a fresh container still formats without error,
    ''' for example "ParentTable:  ParentIDField: ...".
    ''' </summary>
    Public Overrides Function ToString() As String
      Return "ParentTable: " & Me.ParentTableName & " ParentIDField: " & Me.ParentIDFieldName & " ChildTable: " & Me.ChildTableName & " ChildIDFieldName: " & Me.ChildIDFieldName & " LinkField: " & Me.ChildParentLinkFieldName
    End Function
  End Class
#End Region

End Class
