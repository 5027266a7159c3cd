' Shows one printer's name as a clickable tile: a click on the tile, its label or its picture
' selects and highlights it and raises PrinterSelected; it never deselects itself.
Imports System.Drawing.Printing

Public Class ucPrinter
    Public Event PrinterSelected(ByVal sender As ucPrinter, ByVal e As EventArgs)

    Sub New(ByVal name As String, Optional ByVal isDefault As Boolean = False)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        PrinterName = name
        lblName.Text = PrinterName

        ' Goes through the property so the highlight is applied; no event is raised for a default
        ' printer.
        If isDefault Then
            Selected = True
        End If

    End Sub

    Public Property Selected() As Boolean
        Get
            Return _selected
        End Get
        Set(ByVal value As Boolean)

            ' Restyles on every assignment, even when the value is unchanged.
            _selected = value

            If _selected Then
                Me.BackColor = SystemColors.ControlDark
                Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Else
                Me.BackColor = SystemColors.Window
                Me.BorderStyle = System.Windows.Forms.BorderStyle.None
            End If

        End Set
    End Property

    Private _selected As Boolean = False

    Public Property PrinterName() As String
        Get
            Return _PrinterName
        End Get
        Set(ByVal value As String)
            _PrinterName = value
        End Set
    End Property

    Private _PrinterName As String = String.Empty

    Private Sub ucPrinter_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        Selected = True

        ' Raised after selection, so handlers see this tile highlighted; repeat clicks raise it
        ' again.
        RaiseEvent PrinterSelected(Me, EventArgs.Empty)
    End Sub

    Public Overrides Function ToString() As String
        Return PrinterName
    End Function

    ''' <summary>
    ''' Label and picture clicks are forwarded, since clicks on child controls don't reach this
    ''' control's MouseClick.
    ''' </summary>
    Private Sub lblName_MouseClick(sender As Object, e As MouseEventArgs) Handles lblName.MouseClick
        ucPrinter_MouseClick(sender, e)
    End Sub

    Private Sub pic_MouseClick(sender As Object, e As MouseEventArgs) Handles pic.MouseClick
        ucPrinter_MouseClick(sender, e)
    End Sub
End Class
