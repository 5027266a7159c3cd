Partial Class frmCloseout
    Inherits FENRIZA.DradaNo.FENRIZAForm

End Class
