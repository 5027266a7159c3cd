' Defines delegate signatures for docket image, attachment, deletion and email events, fills the
' text-only stamp menu from lookup data, and copies the selected docket's ID to the clipboard.
Imports System.IO
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.Drawing
Imports System.Windows.Forms
Imports FENRIZA.DradaNo
Imports FENRIZA.Utils
Imports FENRIZA.Court.Business
Imports Infragistics.Shared
Imports Infragistics.Win.UltraWinToolbars

Partial Public Class ucCaseDocketGridControl
    Inherits DradaNo.FENRIZABaseCollectionUC


    ''' <summary>
    ''' Signatures for the control's image, attachment, deletion and email events; handlers must
    ''' match these parameter lists exactly.
    ''' </summary>
    Public Delegate Sub PasteImagesEventHandler(sender As cCaseDocket, DocumentSequence As Integer)
    Public Delegate Sub CopyImagesEventHandler(pCaseDocketID As Integer, DocumentSequence As Integer)
    Public Delegate Sub ImageOperationsCompletedEventHandler()
    Public Delegate Sub LastImageOperationEventHandler(sender As Object, e As LastImageOperationEventArgs)
    Public Delegate Sub AddAttachmentEventHandler(pStream As Stream, pName As String, redact As Boolean, docketdesc As String, caseDocketID As Integer)
    Public Delegate Sub ClearAttachmentsEventHandler()
    Public Delegate Sub DeletingImageEventHandler(sender As Object, e As FENRIZA.Court.Business.DeletingImageEventArgs)
    Public Delegate Sub SendEmailEventHandler()

    Private Sub AddTextOnlyStampButtons()
        Dim lkps As cLookups = CourtGlobal.Globals.Lookups.GetLookups("TextOnlyStamp", "", "")

        ' Counts inactive lookups too, so the menu can show with no items if every lookup is
        ' inactive.
        Me.mnuAddTextStamp.Visible = lkps.Count > 0

        With Me.mnuAddTextStamp
            If Not mnuAddTextStamp Is Nothing Then
                ' Sorting first gives newly added items their DisplayOrder sequence.
                lkps.Sort("DisplayOrder")
                Dim Btn As ToolStripMenuItem = Nothing
                Dim name As String = String.Empty
                For Each l As cLookup In lkps
                    If l.Active Then
                        ' Key plus ID makes the item name unique, e.g. key "KEY" and ID 5 give
                        ' "KEY_5".
                        name = String.Format("{0}_{1}", l.LookupKey, l.ID)

                        ' Skipping existing names lets this method run repeatedly without
                        ' duplicating items; items are never removed here.
                        If Not mnuAddTextStamp.DropDownItems.ContainsKey(name) Then
                            Btn = New ToolStripMenuItem()
                            Btn.Name = name
                            Btn.Text = l.Code
                            Btn.Visible = True
                            ' Marks the item as a text-only stamp entry.
                            Btn.AccessibleName = "textonlystamp"
                            Btn.ToolTipText = l.Description
                            Btn.ForeColor = System.Drawing.Color.FromArgb(21, 66, 139)
                            mnuAddTextStamp.DropDownItems.Add(Btn)
                        End If
                    End If
                Next
            End If
        End With
    End Sub

    Private Sub btnCopyCaseDocketID_Click(sender As Object, e As EventArgs) Handles btnCopyCaseDocketID.Click
        ' Does nothing when no docket row is selected.
        If DocketSelection IsNot Nothing Then
            ' Clears old clipboard formats so only the plain-text ID remains.
            Clipboard.Clear()
            Clipboard.SetText(DocketSelection.CaseDocketID.ToString(), TextDataFormat.Text)
        End If
    End Sub

End Class
