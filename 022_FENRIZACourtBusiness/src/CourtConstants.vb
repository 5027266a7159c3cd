' The court's shared constants: the colors and grid styles of its screens, the fee code groups
' of the fee grids, and a shortcut to the business layer's database.
Imports System.Drawing

Namespace CourtConstants

    Public NotInheritable Class Colors
        Public Shared ReadOnly BaseBlue As Color = Color.FromArgb(54, 94, 145)
        Public Shared ReadOnly ContrastBlue As Color = Color.FromArgb(0, 70, 160)
        Public Shared ReadOnly BorderBlue As Color = Color.FromArgb(101, 147, 207)
        Public Shared ReadOnly GroupBoxTextBlue As Color = Color.FromArgb(21, 66, 139)
        Public Shared ReadOnly Office2007Gradient2 As Color = Color.FromArgb(191, 219, 255)
        Public Shared ReadOnly WindowBackground As Color = Color.FromArgb(227, 239, 255)
        Public Shared ReadOnly DesktopColor As Color = Color.FromArgb(194, 217, 247)
        Public Shared ReadOnly ReadOnlyBackground As Color = Color.FromArgb(240, 240, 240)
        Public Shared ReadOnly LightShadowColor As Color = Color.FromArgb(200, 200, 200)
        Public Shared ReadOnly MediumOrange As Color = Color.FromArgb(255, 165, 60)
        Public Shared ReadOnly LightOrange As Color = Color.FromArgb(255, 218, 170)
        Public Shared ReadOnly SpeedyTrialActive As Color = Color.Red
        Public Shared ReadOnly FlexGridCellBorder As Color = Color.FromArgb(208, 215, 229)
        Public Shared ReadOnly FlexGridFixedBackground As Color = Color.FromArgb(221, 231, 245)
        Public Shared ReadOnly FlexGridPrintNormalRow As Color = Color.White
        Public Shared ReadOnly FlexGridPrintAlternateRow As Color = Color.FromArgb(235, 235, 235)
    End Class

    Public NotInheritable Class Styles
        ''' <summary>The styles of the question-and-answer grids (C1FlexGrid StyleInfo).</summary>
        Public Const QAGridStyle As String = "Normal{Border:Flat,Solid,1,208 215 229;}Fixed{BackColor:221, 231, 245;}Highlight{BackColor:Highlight;ForeColor:HighlightText;}"
    End Class

    ''' <summary>The groups of fee codes that the fee grids name by alias.</summary>
    Public NotInheritable Class cModFees
        Public NotInheritable Class TrafficFeeCode
        End Class
        Public NotInheritable Class CivilFeeCode
        End Class
        Public NotInheritable Class CivilOtherFeeCode
        End Class
    End Class

    ''' <summary>The business layer's database for code that reaches it as CourtConstants.CourtGlobal.</summary>
    Public NotInheritable Class CourtGlobal
        Public Shared ReadOnly Property Database As FENRIZA.SharedRemoting.FENRIZADataBase
            Get
                Return FENRIZA.Court.Business.CourtDataLayer.DataBaseShared
            End Get
        End Property
    End Class

End Namespace
