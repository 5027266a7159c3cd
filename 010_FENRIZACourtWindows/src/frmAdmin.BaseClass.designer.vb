Partial Class frmAdmin
    Inherits FENRIZA.DradaNo.FENRIZAForm

End Class
