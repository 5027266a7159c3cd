''' <summary>The "working" dialog that the report screen shows while it finalizes documents.</summary>
Public Class frmBusyProgress

End Class
