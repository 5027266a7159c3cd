' What the administration screens of the main program (010) ask of the business objects: a
' command map shows as its command's name in the keyboard shortcuts' list (frmKeyboardCustomize).
Namespace FENRIZA.Court.Business

    Partial Public Class cCommandMap
        Public Overrides Function ToString() As String
            Return CommandName
        End Function
    End Class

End Namespace
