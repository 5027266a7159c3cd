' Shows a print dialog that collects a printer, a page range, a copy count and a collate choice.
' Each property setter stores its value and then updates the controls: range values and range type
' pass through DetermineRange into the page-range box, copies turn the collate box on or off, and
' a printer name selects its tile. Printer tiles report clicks to HandlePrinterSelected, which
' records the name and clears the other tiles. Typed ranges are checked by ParseRange when the box
' is validated, and a rejected entry is replaced by the last accepted text.
Option Explicit On 

Public Class frmPrintDialog
    Private NumberPages As Integer = 1
    Private CurrentPage As Integer = 1
    Private _collate As Boolean = True
    Private _startPage As Integer = 1
    Private _endPage As Integer = 1
    Private _printRangeType As FENRIZAPrintRangeType = FENRIZAPrintRangeType.SomePages
    Private _copies As Integer = 0
    Private _printerName As String = String.Empty
    ''' <summary>
    ''' Holds the last page-range text accepted by DetermineRange or by validation, so a rejected
    ''' entry can be put back.
    ''' </summary>
    Private _previousText As String = String.Empty
    ''' <summary>
    ''' Set while a radio handler runs, so that checks changed by SetRadioButton during that run are
    ''' not handled again.
    ''' </summary>
    Private _settingChecks As Boolean = False

#Region "Properties"
    Public Property Collate() As Boolean
        Get
            Return _collate
        End Get
        Set(ByVal value As Boolean)
            _collate = value
            ' A CheckBox raises CheckedChanged only when its value changes, so the handler's call
            ' back into this setter ends after one extra pass.
            chkCollate.Checked = value
            ' Shows the collated or the uncollated picture panel, and hides the other one.
            If _collate Then
                pnlCollate.Visible = True
                pnlCollate.BringToFront()
                pnlCollate.Refresh()
                pnlNoCollate.Visible = False
                pnlNoCollate.SendToBack()
            Else
                pnlNoCollate.Visible = True
                pnlNoCollate.BringToFront()
                pnlCollate.Visible = False
                pnlCollate.SendToBack()
            End If

        End Set
    End Property

    Public Property StartPage() As Integer
        Get
            Return _startPage
        End Get
        Set(ByVal value As Integer)
            _startPage = value
            ' DetermineRange overwrites the stored pages for AllPages and CurrentPage, so a value
            ' assigned here is kept only under SomePages.
            DetermineRange()
        End Set
    End Property

    Public Property EndPage() As Integer
        Get
            Return _endPage
        End Get
        Set(ByVal value As Integer)
            _endPage = value
            DetermineRange()
        End Set
    End Property

    Public Property PrintRangeType() As FENRIZAPrintRangeType
        Get
            Return _printRangeType
        End Get
        Set(ByVal value As FENRIZAPrintRangeType)
            _printRangeType = value
            ' Checking a radio raises its CheckedChanged handler, which may assign this property
            ' again from the button's Tag.
            SetRadioButton()
            DetermineRange()
        End Set
    End Property

    Public Property Copies() As Integer
        Get
            Return _copies
        End Get
        Set(ByVal value As Integer)
            _copies = value
            SetCollate()
        End Set
    End Property

    Public Property PrinterName() As String
        Get
            Return _printerName
        End Get
        Set(ByVal value As String)
            _printerName = value
            SelectPrinter()
        End Set
    End Property
#End Region

#Region " Public Methods "

    Public Sub HandlePrinterSelected(ByVal sender As ucPrinter, ByVal e As EventArgs)
        Dim selPrinter As ucPrinter = sender
        If Not selPrinter Is Nothing Then
            _printerName = selPrinter.PrinterName
            ValidateForm()
            For Each ctrl As Control In tlpPrinter.Controls
                ' The sender keeps its selection and every other tile is cleared, so only one tile
                ' shows as selected.
                If TypeOf ctrl Is ucPrinter AndAlso ctrl IsNot sender Then
                    CType(ctrl, ucPrinter).Selected = False
                End If
            Next
        End If

    End Sub

#End Region

#Region " Private Methods "

    Private Sub DetermineRange()
        ' Setting txtPageRange.Text below fires TextChanged, which forces SomePages, so the chosen
        ' type is saved here and restored at the end.
        Dim rangeType As FENRIZAPrintRangeType = PrintRangeType
        Select Case PrintRangeType
            Case FENRIZAPrintRangeType.AllPages
                _startPage = 1
                _endPage = NumberPages
            Case FENRIZAPrintRangeType.CurrentPage
                _startPage = CurrentPage
                _endPage = CurrentPage
            Case FENRIZAPrintRangeType.SomePages
                'use what is there
        End Select

        ' With 5 pages, AllPages gives "1-5", while CurrentPage with page 3 gives "3".
        If StartPage <> EndPage Then
            txtPageRange.Text = String.Format("{0}-{1}", StartPage, EndPage)
        Else
            txtPageRange.Text = StartPage.ToString
        End If
        _previousText = txtPageRange.Text
        _printRangeType = rangeType

    End Sub

    Private Sub SetCollate()
        ' One copy disables collate, and two or more enable it.
        chkCollate.Enabled = (Copies > 1)
    End Sub

    Private Sub SelectPrinter()
        Dim selPrinter As ucPrinter = Nothing
        ' Only the tile whose name matches is marked selected, and no tile is cleared here.
        For Each ctrl As Control In tlpPrinter.Controls
            If TypeOf ctrl Is ucPrinter Then
                selPrinter = CType(ctrl, ucPrinter)
                If selPrinter.PrinterName = PrinterName Then
                    selPrinter.Selected = True
                End If
            End If
        Next

    End Sub

    Private Sub PopulatePrinters()
        Dim column As Integer = 0
        Dim row As Integer = 0
        ' The default printer gets the first cell (0,0) and starts selected, and the loop below
        ' skips it so it does not appear twice.
        If PrinterName.Length > 0 Then
            Dim notch As New ucPrinter(PrinterName, True)
            AddHandler notch.PrinterSelected, AddressOf HandlePrinterSelected
            tlpPrinter.Controls.Add(notch)
            tlpPrinter.SetCellPosition(notch, New TableLayoutPanelCellPosition(column Mod 2, row))
            column += 1
        End If

        For Each prnName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If prnName <> PrinterName Then

                Dim notch As New ucPrinter(prnName, prnName = PrinterName)
                AddHandler notch.PrinterSelected, AddressOf HandlePrinterSelected
                tlpPrinter.Controls.Add(notch)
                tlpPrinter.SetCellPosition(notch, New TableLayoutPanelCellPosition(column Mod 2, row))
                column += 1
                ' Tiles fill two columns. After the default tile, column is 1, so the next printer
                ' goes to (1,0), column becomes 2 and the row moves to 1.
                If column > 0 AndAlso column Mod 2 = 0 Then
                    row += 1
                End If
            End If
        Next

    End Sub

    Private Function ParseRange() As Boolean
        Dim scrap As String = txtPageRange.Text
        ' Removes every space, so "2 - 4" is parsed as "2-4".
        While scrap.Contains(" ")
            scrap = scrap.Replace(" ", "")
        End While

        Dim delim As Integer = -1
        Dim staPage As String = String.Empty
        Dim endPageText As String = String.Empty
        Dim sta As Integer = 0
        Dim ep As Integer = 0

        delim = scrap.IndexOf("-")
        If delim > -1 Then
            ' Rejects a dash at the start or the end, such as "-3" or "3-".
            If delim <= 0 OrElse delim >= scrap.Length - 1 Then Return False
            staPage = scrap.Substring(0, delim)
            endPageText = scrap.Substring(delim + 1)
            If Integer.TryParse(staPage, sta) = False Then Return False
            If Integer.TryParse(endPageText, ep) = False Then Return False
            ' Rejects a reversed range such as "5-2", then checks that both ends lie in
            ' 1..NumberPages.
            If sta > ep Then Return False
            If sta < 1 OrElse sta > NumberPages Then Return False
            If ep < 1 OrElse ep > NumberPages Then Return False
            ' The start is stored directly, and the end goes through EndPage so that
            ' DetermineRange runs once and rewrites the box in normal form. By then TextChanged
            ' has set SomePages, so the parsed values are kept.
            _startPage = sta
            EndPage = ep
            Return True
        Else
            ' A single number selects one page, so "3" gives start 3 and end 3, shown as "3".
            If Integer.TryParse(scrap, sta) = False Then Return False
            If sta < 1 OrElse sta > NumberPages Then Return False
            _startPage = sta
            EndPage = sta
            Return True
        End If

    End Function

    Private Sub SetRadioButton()
        Select Case PrintRangeType
            Case FENRIZAPrintRangeType.AllPages
                radAll.Checked = True
            Case FENRIZAPrintRangeType.CurrentPage
                radCurrentPage.Checked = True
            Case FENRIZAPrintRangeType.SomePages
                radPages.Checked = True
        End Select
    End Sub

    Private Sub ValidateForm()
        ' The OK button stays disabled until a printer name with non-blank text is known.
        If PrinterName.Trim.Length = 0 Then
            btnOk.Enabled = False
        Else
            btnOk.Enabled = True
        End If
    End Sub
#End Region

#Region " Control Event Handlers "

    Private Sub txtPageRange_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPageRange.Validating
        ' Cancelling the Validating event keeps focus in the range box until the entry is valid or
        ' reverted.
        e.Cancel = Not ParseRange()
        If e.Cancel Then
            MessageBox.Show("Please enter a valid range", "Invalid Range", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtPageRange.Text = _previousText
        Else
            _previousText = txtPageRange.Text
        End If
    End Sub


    Private Sub txtPageRange_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPageRange.TextChanged
        ' Any change to the text, including one made by code, marks the range as custom.
        _printRangeType = FENRIZAPrintRangeType.SomePages
    End Sub

    Private Sub radAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radAll.CheckedChanged, radCurrentPage.CheckedChanged, radPages.CheckedChanged
        If Not _settingChecks Then
            Try
                _settingChecks = True
                Dim btn As RadioButton = TryCast(sender, RadioButton)
                If TypeOf btn Is RadioButton And Not btn.Tag Is Nothing Then
                    ' Unchecking the previous button also raises this event, so only the newly
                    ' checked one is acted on. Each Tag must match a FENRIZAPrintRangeType member
                    ' name or Enum.Parse throws.
                    If btn.Checked Then
                        ' The button's Tag text is parsed into the range type, and the property
                        ' setter then refreshes the radios and the page text.
                        PrintRangeType = CType([Enum].Parse(GetType(FENRIZAPrintRangeType), btn.Tag.ToString), FENRIZAPrintRangeType)
                    End If
                End If
            Finally
                _settingChecks = False
            End Try
        End If

    End Sub

    Private Sub numericPicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles numericPicker.ValueChanged
        ' The copy count goes through the Copies property so the collate box is enabled or
        ' disabled to match.
        Copies = FENRIZALib.Conversion.CIntFromObj(numericPicker.Value)
    End Sub

    Private Sub chkCollate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCollate.CheckedChanged
        ' Goes through the property so the collate picture panels swap along with the value.
        Collate = chkCollate.Checked
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' Setting DialogResult on a form shown with ShowDialog closes it and returns this value to
        ' the caller.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmPrintDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Selects the range text so the user's first typing replaces it.
        txtPageRange.Focus()
        txtPageRange.SelectAll()
    End Sub

#End Region

#Region " Constructors "

    Public Sub New(ByVal totalPages As Integer, ByVal pcurrentPage As Integer)
        InitializeComponent()
        ' NumberPages must be set before StartPage and EndPage, because DetermineRange and
        ' ParseRange read it. With the default SomePages type, the box ends up showing "1-N".
        NumberPages = totalPages
        StartPage = 1
        EndPage = totalPages
        CurrentPage = pcurrentPage
        Copies = 1
        PrintRangeType = FENRIZAPrintRangeType.SomePages

        Dim setts As New System.Drawing.Printing.PrinterSettings
        ' A new PrinterSettings starts with the default printer's name. It is stored in the field
        ' because no tiles exist yet for SelectPrinter to mark, and PopulatePrinters creates this
        ' tile already selected.
        _printerName = setts.PrinterName
        PopulatePrinters()

        ValidateForm()
    End Sub
#End Region


End Class
