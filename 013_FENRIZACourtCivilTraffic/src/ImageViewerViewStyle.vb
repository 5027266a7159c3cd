' The view style that 010's scan batch screen compares its queue type's view style with: the
' viewer's page drives the docket buttons in the document (window form) view.
Partial Public Class ImageViewer

    Public Enum eViewStyle
        wndForm = 0
    End Enum

End Class
