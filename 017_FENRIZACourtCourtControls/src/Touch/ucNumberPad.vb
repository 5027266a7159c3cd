' A touch-screen number pad that builds a typed number in a pending string and, when an action
' button is pressed, parses it into one of several stored values: the years, months and days of a
' term, community-service hours and supervision cost, or court costs, fines and their total.
' DisplayMode chooses the visible action panel through SetupDisplay, and ToString formats the
' stored values for that mode into lblTerm. Each commit handler clears the pending entry,
' refreshes lblTerm and raises TermChanged so the host can read the properties. The backspace
' button resets the values through ClearAll.
Namespace Touch
Public Class ucNumberPad
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Aliases share the integer value of their base member (TermLength 0, CommunityService 1,
    ''' CourtCosts 2, Numbers 3), so every Select Case on DisplayMode lands in the base member's
    ''' branch; for example, setting Money behaves exactly like CourtCosts.
    ''' </summary>
    Public Enum NumberPadDisplayMode
        TermLength
        CommunityService
        CourtCosts
        Numbers
        ' The in-court screens' names: days, dates (a sentence's length) and term dialogs enter a
        ' term, hours and fees community service, money costs and fines, the rest a plain number.
        Days = TermLength
        TermDialog = TermLength
        HoursOnly = CommunityService
        FeesAndHours = CommunityService
        Money = CourtCosts
        [Date] = TermLength
        All = Numbers
        WithNegativeMinus = Numbers
    End Enum
    ''' <summary>
    ''' SetupDisplay does not run for this default, so panel visibility and title stay as the
    ''' designer left them until DisplayMode is assigned.
    ''' </summary>
    Dim _displayMode As NumberPadDisplayMode = NumberPadDisplayMode.TermLength
    Private _years As Decimal
    Private _months As Decimal
    Private _days As Decimal
    ''' <summary>
    ''' Pending keypad text: KeyPad_Click appends to it, and each commit handler parses it and
    ''' empties it again.
    ''' </summary>
    Private _temp As String = String.Empty
    ''' <summary>
    ''' Read and written only through NonTermValue; none of the button handlers here store into it.
    ''' </summary>
    Private _value As Decimal = 0D
    Private _termsVisible As Boolean = True

    Private _costsOfSupervision As Decimal = 0D
    Private _courtCosts As Decimal = 0D
    Private _fines As Decimal = 0D
    Private _totalCostsAndFines As Decimal = 0D

    Public Property DisplayMode() As NumberPadDisplayMode
        Get
            Return _displayMode
        End Get
        Set(ByVal value As NumberPadDisplayMode)
            _displayMode = value
            SetupDisplay()
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Number Pad"), _
    System.ComponentModel.Description("Text on the top of the control.")> _
    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property

    Public Property NonTermValue() As Decimal
        Get
            Return _value
        End Get
        Set(ByVal value As Decimal)
            _value = value
        End Set
    End Property
    Public Property TermsVisible() As Boolean
        Get
            Return _termsVisible
        End Get
        Set(ByVal value As Boolean)
            _termsVisible = value
        End Set
    End Property
    Public Property Years() As Decimal
        Get
            Return _years
        End Get
        Set(ByVal value As Decimal)
            _years = value
        End Set
    End Property
    Public Property Months() As Decimal
        Get
            Return _months
        End Get
        Set(ByVal value As Decimal)
            _months = value
        End Set
    End Property
    Public Property Days() As Decimal
        Get
            Return _days
        End Get
        Set(ByVal value As Decimal)
            _days = value
        End Set
    End Property

    ''' <summary>
    ''' Hours uses the same _days field as Days, so committing 40 hours after a term of 10 days
    ''' makes Days read 40 as well, and the reverse.
    ''' </summary>
    Public Property Hours() As Decimal
        Get
            Return _days
        End Get
        Set(ByVal value As Decimal)
            _days = value
        End Set
    End Property

    Public Property CostsOfSupervision() As Decimal
        Get
            Return _costsOfSupervision
        End Get
        Set(ByVal value As Decimal)
            _costsOfSupervision = value
        End Set
    End Property
    Public Property CourtCosts() As Decimal
        Get
            Return _courtCosts
        End Get
        Set(ByVal value As Decimal)
            _courtCosts = value
        End Set
    End Property
    Public Property Fines() As Decimal
        Get
            Return _fines
        End Get
        Set(ByVal value As Decimal)
            _fines = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as entered through its own button, not computed from CourtCosts plus Fines.
    ''' </summary>
    Public Property TotalCostsAndFines() As Decimal
        Get
            Return _totalCostsAndFines
        End Get
        Set(ByVal value As Decimal)
            _totalCostsAndFines = value
        End Set
    End Property
    ''' <summary>
    ''' Overloads hides the inherited ToString for calls made through this type, so every ToString()
    ''' inside the class returns this mode-specific summary. Case Else is reached only when
    ''' DisplayMode holds an integer outside the four base values.
    ''' </summary>
    Public Overloads Function ToString() As String
        Select Case DisplayMode
            Case NumberPadDisplayMode.TermLength
                Return String.Format("{0} Yrs {1} Months {2} Days", Years.ToString, Months.ToString, Days.ToString)
            Case NumberPadDisplayMode.CommunityService
                Return String.Format("Hrs: {0} Cost: {1} ", Hours.ToString, FormatCurrency(CostsOfSupervision, GetFormatLen(CostsOfSupervision)))
            Case NumberPadDisplayMode.CourtCosts
                Return String.Format("Costs: {0} Fines: {1} Total: {2}", FormatCurrency(CourtCosts, GetFormatLen(CourtCosts)), _
                                     FormatCurrency(Fines, GetFormatLen(Fines)), FormatCurrency(TotalCostsAndFines, GetFormatLen(TotalCostsAndFines)))
            Case NumberPadDisplayMode.Numbers
                Return ""
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Chooses the decimal places for FormatCurrency: 12.5 gets 2, while 0.005 gets 4 so a sub-cent
    ''' amount is not shown as zero. Any negative amount is also below 0.01, so -5 gets 4 as well.
    ''' </summary>
    Private Function GetFormatLen(ByVal inNum As Decimal) As Integer
        If inNum = 0 Then Return 2
        If inNum < 0.01 Then
            Return 4
        End If
        Return 2
    End Function

    ''' <summary>
    ''' Numbers mode reuses the court-cost panel, relabels its first button "Set Value" and hides
    ''' the fines and total buttons, so a value entered there still goes through
    ''' btn_CourtCosts_Click into CourtCosts.
    ''' </summary>
    Private Sub SetupDisplay()
        Select Case DisplayMode
            Case NumberPadDisplayMode.TermLength
                pnlCourtCostActions.Visible = False
                pnlCommunityServiceActions.Visible = False
                pnlTermActions.Visible = True
                Title = "Length of Term"
            Case NumberPadDisplayMode.CommunityService
                pnlCourtCostActions.Visible = False
                pnlCommunityServiceActions.Visible = True
                pnlTermActions.Visible = False
                Title = "Community Service"
            Case NumberPadDisplayMode.CourtCosts
                pnlCourtCostActions.Visible = True
                btn_CourtCosts.Text = "Court Cost"
                btn_Fines.Visible = True
                btn_TotalCostsAndFines.Visible = True
                pnlCommunityServiceActions.Visible = False
                pnlTermActions.Visible = False
                lblTitle.Visible = True
                Title = "Court Costs"
            Case NumberPadDisplayMode.Numbers
                pnlCourtCostActions.Visible = True
                pnlCommunityServiceActions.Visible = False
                pnlTermActions.Visible = False
                btn_CourtCosts.Text = "Set Value"
                btn_Fines.Visible = False
                btn_TotalCostsAndFines.Visible = False
                lblTitle.Visible = False
                Title = ""
        End Select
        ' Refreshed here so the summary matches the newly chosen mode at once. In Numbers mode it
        ' becomes empty.
        lblTerm.Text = ToString()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' DisplayMode is still TermLength here, so the label starts as "0 Yrs 0 Months 0 Days".
        lblTerm.Text = ToString()
    End Sub

    Private Sub btn_Backspace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Backspace.Click
        ' The pending entry is always cleared, even when ClearAll finds nothing above zero and so
        ' leaves the stored values alone and raises no event.
        _temp = ""
        txtTemp.Text = ""
        ClearAll()

    End Sub

    Private Sub KeyPad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_00.Click, btn_0.Click, btn_1.Click, _
    btn_2.Click, btn_3.Click, btn_4.Click, btn_5.Click, btn_6.Click, btn_7.Click, btn_8.Click, btn_9.Click
        Dim but As Button
        but = CType(sender, Button)
        Dim val As String
        val = but.Text.ToUpper

        ' A first key of "." becomes "0.", so ".5" is held as "0.5".
        If _temp.Length = 0 Then
            If val = "." Then
                _temp = "0"
            End If
        End If

        ' No length or format check is made while typing; bad text is caught only when
        ' ConvertToDecimal parses it on commit.
        _temp &= val

        txtTemp.Text = _temp
    End Sub

    Public Sub ClearAll()
        ' Reset and TermChanged happen only when years, months, days, fines, supervision cost,
        ' court costs or the total of costs and fines is above zero. With all of them at zero or
        ' below, nothing changes and no event is raised.
        If (Not (Years <= 0 AndAlso Months <= 0) OrElse Days > 0) _
            Or Fines > 0 Or CostsOfSupervision > 0 Or CourtCosts > 0 Or TotalCostsAndFines > 0 Then
            Years = 0
            Months = 0
            Days = 0
            Fines = 0
            CostsOfSupervision = 0
            CourtCosts = 0
            TotalCostsAndFines = 0
            _temp = ""
            txtTemp.Text = ""
            lblTerm.Text = ToString()
            RaiseEvent TermChanged(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Same commit pattern as the other value buttons: with nothing typed, the press is ignored and
    ''' no event is raised.
    ''' </summary>
    Private Sub btn_Years_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Years.Click
        If _temp.Length = 0 Then Exit Sub
        ' Text that fails to parse shows a message and stores 0, and TermChanged is still raised
        ' with Years at 0.
        Years = ConvertToDecimal(_temp)
        _temp = ""
        txtTemp.Text = _temp
        lblTerm.Text = ToString()
        RaiseEvent TermChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub btn_Months_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Months.Click
        If _temp.Length = 0 Then Exit Sub
        Months = ConvertToDecimal(_temp)
        _temp = ""
        txtTemp.Text = _temp
        lblTerm.Text = ToString()
        RaiseEvent TermChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub btn_Days_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Days.Click
        If _temp.Length = 0 Then Exit Sub
        Days = ConvertToDecimal(_temp)
        _temp = ""
        txtTemp.Text = _temp
        lblTerm.Text = ToString()
        RaiseEvent TermChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Resets the pressed button to light blue on release. The cost, fine, total, hours and
    ''' supervision buttons are not in this list.
    ''' </summary>
    Private Sub btn_Days_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_Days.MouseUp, btn_00.MouseUp, btn_0.MouseUp, btn_1.MouseUp, _
    btn_2.MouseUp, btn_3.MouseUp, btn_4.MouseUp, btn_5.MouseUp, btn_6.MouseUp, btn_7.MouseUp, btn_8.MouseUp, btn_9.MouseUp, _
    btn_Backspace.MouseUp, btn_Months.MouseUp, btn_Years.MouseUp
        Dim t As Button
        t = CType(sender, Button)
        t.BackColor = Color.FromArgb(195, 219, 255)
    End Sub

    ''' <summary>
    ''' Raised after every successful commit and by ClearAll when it resets anything. The handler
    ''' receives only the control, so it reads the values back through the properties.
    ''' </summary>
    Public Event TermChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub btn_CostOfSupervision_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_CostOfSupervision.Click
        If _temp.Length = 0 Then Exit Sub
        CostsOfSupervision = ConvertToDecimal(_temp)
        _temp = ""
        txtTemp.Text = _temp
        lblTerm.Text = ToString()
        RaiseEvent TermChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub btn_Hours_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Hours.Click
        If _temp.Length = 0 Then Exit Sub
        Hours = ConvertToDecimal(_temp)
        _temp = ""
        txtTemp.Text = _temp
        lblTerm.Text = ToString()
        RaiseEvent TermChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Also serves as the "Set Value" button in Numbers mode.
    ''' </summary>
    Private Sub btn_CourtCosts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_CourtCosts.Click
        If _temp.Length = 0 Then Exit Sub
        CourtCosts = ConvertToDecimal(_temp)
        _temp = ""
        txtTemp.Text = _temp
        lblTerm.Text = ToString()
        RaiseEvent TermChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub btn_Fines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Fines.Click
        If _temp.Length = 0 Then Exit Sub
        Fines = ConvertToDecimal(_temp)
        _temp = ""
        txtTemp.Text = _temp
        lblTerm.Text = ToString()
        RaiseEvent TermChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub btn_TotalCostsAndFines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_TotalCostsAndFines.Click
        If _temp.Length = 0 Then Exit Sub
        TotalCostsAndFines = ConvertToDecimal(_temp)
        _temp = ""
        txtTemp.Text = _temp
        lblTerm.Text = ToString()
        RaiseEvent TermChanged(Me, EventArgs.Empty)
    End Sub

    Public Sub UpdateDisplay()
        lblTerm.Text = ToString()
    End Sub

    ''' <summary>
    ''' Decimal.TryParse uses the current culture's separators, so "1,5" and "1.5" may parse
    ''' differently depending on the machine's settings. The argument is passed ByRef but is never
    ''' changed here.
    ''' </summary>
    Private Function ConvertToDecimal(ByRef temp As String) As Decimal

        Dim d As Decimal = 0D

        If Decimal.TryParse(temp, d) Then
            Return d
        Else
            MessageBox.Show("Please enter a correct value", "Incorrect Value Entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return 0D
        End If

    End Function

    ''' <summary>
    ''' Pushes the colour onto the panels and labels so the whole pad matches. The checks for
    ''' Nothing let the setter run even if BackColor is assigned before those child controls exist.
    ''' </summary>
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            MyBase.BackColor = value
            pnlActions.BackColor = value
            If pnlCommunityServiceActions IsNot Nothing Then
                pnlCommunityServiceActions.BackColor = value
            End If
            If pnlCourtCostActions IsNot Nothing Then
                pnlCourtCostActions.BackColor = value
            End If
            If pnlMain IsNot Nothing Then
                pnlMain.BackColor = value
            End If
            If pnlTermActions IsNot Nothing Then
                pnlTermActions.BackColor = value
            End If
            If lblTerm IsNot Nothing Then
                lblTerm.BackColor = value
            End If
            If lblTitle IsNot Nothing Then
                lblTitle.BackColor = value
            End If

        End Set
    End Property

End Class
End Namespace
