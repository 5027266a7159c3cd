Partial Class frmMain
    Inherits FENRIZA.DradaNo.FENRIZAForm

    Friend WithEvents IXXP As Drarivan.ImagXpressSdk.ImagXpress

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
                If Not (IXXP Is Nothing) Then
                    IXXP.Dispose()
                    IXXP = Nothing
                End If
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

End Class
