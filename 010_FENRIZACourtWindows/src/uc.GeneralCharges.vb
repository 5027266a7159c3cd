' Shows a one-line summary for each charge of the assigned case in lstChargesThumb and reports the
' chosen charge on a double-click. Assigning CaseObject rebuilds the list through SetupDisplay,
' and a null case clears it. A double-click parses the count number back out of the item text,
' looks the charge up on the current case and raises ShowChargesTab with that charge as sender.
Imports FENRIZA.Court.Business
Imports FENRIZALib.Conversion

<System.ComponentModel.ToolboxItem(False)> _
Public Class ucGeneralCharges
    Inherits FENRIZA.DradaNo.FENRIZAUserControl

#Region " Constructors "

    ''' <summary>
    ''' This constructor is private, so instances come only from the case constructor below.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal [case] As FENRIZA.Court.Business.cCase)
        Me.New()

        Me.CaseObject = [case]

    End Sub

#End Region

#Region " Events "

    Public Event ShowChargesTab(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region " Fields "

    Private _case As Business.cCase

#End Region

#Region " Properties "

    Public Property CaseObject() As Business.cCase
        Get
            Return _case
        End Get
        Set(ByVal Value As Business.cCase)
            If Not Value Is _case Then
                _case = Value
            End If
            SetupDisplay()
        End Set
    End Property

#End Region

#Region " Methods and Functions "

    Private Sub SetupDisplay()

        ' BeginUpdate and EndUpdate wrap the whole rebuild, including the null-case path through
        ' ClearData, so the list repaints once.
        Me.lstChargesThumb.BeginUpdate()

        Me.lstChargesThumb.Items.Clear()
        If Not _case Is Nothing Then
            ' Items appear in ProsecutorSequenceNumber order.
            Me._case.CaseCharges.Sort("ProsecutorSequenceNumber")

            For Each charge As cCaseCharge In _case.CaseCharges
                ' Charges flagged DoNotDisplay get no line.
                If Not charge.DoNotDisplay Then
                    ' The description is shown only when the code is non-empty and is found among
                    ' the global prosecutor final actions. Otherwise the item says NONE.
                    If charge.ProsecutorFinalAction.Length > 0 AndAlso CourtGlobal.Globals.ProsecutorFinalActions.GetByProsecutorCode(charge.ProsecutorFinalAction) IsNot Nothing Then
                        Me.lstChargesThumb.Items.Add(charge.SummaryTextWithCount & "  Pros. Action: " & CourtGlobal.Globals.ProsecutorFinalActions.GetByProsecutorCode(charge.ProsecutorFinalAction).Description)
                    Else
                        Me.lstChargesThumb.Items.Add(charge.SummaryTextWithCount & "  Pros. Action: NONE")
                    End If
                End If
            Next
        Else
            ClearData()
        End If

        Me.lstChargesThumb.EndUpdate()
    End Sub

    Private Sub lstChargesThumb_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstChargesThumb.DoubleClick
        Dim charge As cCaseCharge = Nothing

        Dim itemString As String = Me.lstChargesThumb.Text
        If itemString.Trim() <> "" Then
            ' Takes the text between the first space and the first colon. For an item such as
            ' "Count 3: Theft  Pros. Action: NONE" that gives " 3", which is trimmed to "3".
            itemString = itemString.Substring(itemString.IndexOf(" "), itemString.IndexOf(":") - itemString.IndexOf(" ")).Trim()
            Dim number As Integer = CIntFromObj(itemString)
            ' A number of zero or less skips the lookup and leaves charge as Nothing.
            If number > 0 Then
                charge = _case.CaseCharges.GetChargeByCount(number)
            End If
        End If

        ' Raised on every double-click, with the charge (possibly Nothing) as sender rather than
        ' this control.
        RaiseEvent ShowChargesTab(charge, e)
    End Sub

    Private Sub ClearData()
        Me._case = Nothing
        Me.lstChargesThumb.Items.Clear()
    End Sub

#End Region

End Class
