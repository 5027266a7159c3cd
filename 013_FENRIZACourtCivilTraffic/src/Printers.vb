''' <summary>
''' Names four printer kinds, whose values run from Label as zero through Report as three, in
''' declaration order.
''' </summary>
Public Enum Printers
        Label
        Form
        Check
        Report
    End Enum
