''' <summary>
''' Shared methods only. The private constructor prevents instances.
''' </summary>
Public NotInheritable Class Print


    Private Sub New()
        'Do not let this class be constructed
    End Sub

#Region "Print Class"

    ''' <summary>
    ''' Print the text version of a batch to the screen
    ''' </summary>
    ''' <param name="batch">cBatch object to print</param>
    ''' <remarks></remarks>
    Public Shared Sub PrintSummary(ByVal batch As FENRIZA.Court.Business.cBatch)

        ' Nothing prints unless the user confirms the dialog. Cancelling still disposes both
        ' the dialog and the text document.
        Using oPrint As TextPrint = New TextPrint(bCitation.BatchPrintText(batch))
            Using oPrintDialog As PrintDialog = New PrintDialog
                If oPrintDialog.ShowDialog = DialogResult.OK Then
                    oPrint.PrinterSettings = oPrintDialog.PrinterSettings
                    ' For example, batch 42 prints as "Citation Batch Summary (42)".
                    oPrint.DocumentName = "Citation Batch Summary (" & batch.BatchID.ToString(Globalization.CultureInfo.CurrentCulture) & ")"
                    oPrint.Print()
                End If
            End Using
        End Using

    End Sub

#End Region

End Class
