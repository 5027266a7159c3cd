''' <summary>
''' Edits the sound and repeat interval of each request priority, one ucRequestSound per
''' RequestPriority lookup in pnlcontrols. The caller reads the new keys from pnlcontrols and
''' saves them after OK.
''' </summary>
Public Class frmRequestSounds

    Public Sub New()
        InitializeComponent()

        Dim lookups As cLookups = CourtGlobal.Globals.Lookups.GetLookups("RequestPriority", "", "")
        lookups.Sort("Code")
        For Each lu As cLookup In lookups
            pnlcontrols.Controls.Add(New ucRequestSound(lu))
        Next
    End Sub

End Class
