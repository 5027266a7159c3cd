''' <summary>
''' A dialog that a screen fills with one control of its own (in MainContainer): OK and Cancel close
''' it with their results. Its size is kept under the Name that the caller gives it.
''' </summary>
Public Class frmGeneric

End Class
