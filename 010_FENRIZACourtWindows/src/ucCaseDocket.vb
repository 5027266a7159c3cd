' A row control for one case docket entry in a docket list, showing its docket code, date and
' text, an "A" label and an image label, and writing code edits back to the bound case docket
' object. Load fills the fields and subscribes to the object's PropertyChanged so the image label
' follows the document count. Focus and mouse clicks walk up the parent chain to have the list
' select this row and the image control show its documents, with mbSelecting stopping re-entry.
' Picking or typing a docket code updates the code ID and text, "@" marks in the docket text drive
' Tab handling, and the row grows as the text gains lines.
Imports FENRIZA.Court.Business
Imports FENRIZA.DradaNo
Imports FENRIZALib.Conversion
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
<System.ComponentModel.ToolboxItem(False)> _
Partial Public Class ucCaseDocket
    Inherits FENRIZABaseSingleUC
    ''' <summary>
    ''' Held true during Load so txtDocketCode_TextChanged ignores the code text written while the
    ''' fields are filled.
    ''' </summary>
    Private mbLoading As Boolean = False
    ''' <summary>
    ''' While true, the focus and click handlers skip SelectRow, so focus changes caused by the
    ''' selection itself do not start another selection.
    ''' </summary>
    Private mbSelecting As Boolean = False
    ''' <summary>
    ''' Number of text lines the current height allows for; SetNumberLinesOnDocketText changes the
    ''' height by the difference from this count.
    ''' </summary>
    Private miNumberLines As Integer = 1
    Private mbSuppressTextChanged As Boolean = False
    Private mbSelectingucCaseDocket As Boolean = False
    ''' <summary>
    ''' Set in Control_GotFocus to the name of the control that last received focus.
    ''' </summary>
    Private msSelectedControlName As String = String.Empty

    ''' <summary>
    ''' The docket goes to the base constructor before InitializeComponent, then is stored again
    ''' through CaseDocket, which writes ClassObject.
    ''' </summary>
    Public Sub New(ByRef pcCaseDocket As cCaseDocket)
      MyBase.New(pcCaseDocket)
      Me.InitializeComponent()
      Me.CaseDocket = pcCaseDocket
    End Sub

    Public Property CaseDocket() As cCaseDocket
        Get
            Return ClassObject
        End Get
        Set(ByVal value As cCaseDocket)
            ClassObject = value
        End Set
    End Property

    ''' <summary>
    ''' The visibility of lblSelectEnd is the selection state; setting it also re-syncs the image
    ''' label with the docket's document count.
    ''' </summary>
    Public Overloads Property Selected() As Boolean
      Get
        Return lblSelectEnd.Visible
      End Get
      Set(ByVal value As Boolean)
        lblSelectEnd.Visible = value
        lblSelectEnd.Refresh()
        If CaseDocket.Documents.Count() > 0 Then
          lblImage.Visible = True
          lblImage.Refresh()
        Else
          lblImage.Visible = False
          lblImage.Refresh()
        End If
      End Set
    End Property

    Public Overloads Property Selecting() As Boolean
      Get
        Return mbSelecting
      End Get
      Set(ByVal value As Boolean)
        mbSelecting = value
      End Set
    End Property

    Public Overloads Property SelectedControlName() As String
      Get
        Return msSelectedControlName
      End Get
      Set(ByVal value As String)
        msSelectedControlName = value
      End Set
    End Property

    Private Sub dtpDocketDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDocketDate.TextChanged
      Try
        mbSelecting = True
        ' Only text that converts to a date is passed to the parent list as its last entered date.
        If CDateFromObj(dtpDocketDate.Text) <> Nothing Then
          DirectCast(ParentCollectionControl, ucCaseDockets).LastEnteredDate = dtpDocketDate.Text
        End If
      Catch ex As Exception
        ShowError(ex, "")
      Finally
        mbSelecting = False
      End Try
    End Sub

    Private Sub ucCaseDocket_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Try
        mbLoading = True
        Me.LoadControl()
        ' Subscribed after LoadControl so ShowImage keeps the image label in step with later
        ' DocumentCount changes.
        AddHandler Me.ClassObject.PropertyChanged, AddressOf Me.ShowImage
        ' An unknown code ID leaves the code box blank; mbLoading keeps this assignment from being
        ' written back by the TextChanged handler.
        Dim dockCode As cDocketCode = Globals.DocketCodes.GetByDocketCodeID(CaseDocket.DocketCodeID)
        If dockCode IsNot Nothing Then
          Me.txtDocketCode.Text = dockCode.DocketCode
        Else
          Me.txtDocketCode.Text = ""
        End If
        ' The "A" label is visible only when the docket has a source table name.
        If Me.CaseDocket.SourceTableName <> "" Then
          Me.lblAutoDocket.Text = "A"
        Else
          Me.lblAutoDocket.Visible = False
          Me.lblAutoDocket.Text = "A"
        End If
        If Me.CaseDocket.Documents.Count() > 0 Then
          Me.lblImage.Visible = True
        Else
          Me.lblImage.Visible = False
        End If
        ' Hides the selection marker and refreshes the image label once more.
        Selected = False
        ' Grows the row to fit the loaded text before the user edits it.
        SetNumberLinesOnDocketText()
      Catch ex As Exception
        ShowError(ex, "")
      Finally
        mbLoading = False
      End Try
    End Sub

    ''' <summary>
    ''' Reacts only to DocumentCount changes; other property names are ignored.
    ''' </summary>
    Private Sub ShowImage(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
      Try
        If e.PropertyName = "DocumentCount" Then
          If CIntFromObj(ClassObject.FieldByName("DocumentCount")) > 0 Then
            Me.lblImage.Visible = True
          Else
            Me.lblImage.Visible = False
          End If
          Me.lblImage.Refresh()
        End If
      Catch ex As Exception
        ShowError(ex, "")
      End Try

    End Sub

    ''' <summary>
    ''' Climbs from the sender to this row, then to the ucCaseDockets list, then to the
    ''' ucCaseDocketsControl; each ancestor must exist, otherwise the walk reaches Nothing and the
    ''' exception goes to ShowError.
    ''' </summary>
    Private Shared Sub SelectRow(ByRef pControl As Control)
      Try
        While Not TypeOf pControl Is ucCaseDocket
          pControl = pControl.Parent
        End While
        Dim oControl As ucCaseDocket = CType(pControl, ucCaseDocket)
        Dim cCaseDocket As cCaseDocket = oControl.CaseDocket
        While Not TypeOf pControl Is ucCaseDockets
          pControl = pControl.Parent
        End While
        Dim oParent As ucCaseDockets = CType(pControl, ucCaseDockets)
        oParent.SelectucCaseDocket(oControl, False)
        While Not TypeOf pControl Is ucCaseDocketsControl
          pControl = pControl.Parent
        End While
        ' Asks the image control to show the documents keyed by this docket's table name and ID.
        CType(pControl, ucCaseDocketsControl).ImageControl.SelectImage(cCaseDocket.GetTableName, cCaseDocket.CaseDocketID.ToString, 1, 1, False, 0)
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Sub

    ''' <summary>
    ''' True only when the given ID differs from the docket's current code ID.
    ''' </summary>
    Private Function DocketCodeChanged(ByVal piDocketCodeID As Integer) As Boolean
      Try
        DocketCodeChanged = False
        If CaseDocket.DocketCodeID <> piDocketCodeID Then DocketCodeChanged = True
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Function

    Private Sub txtDocketCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDocketCode.KeyDown
      Try
        ' The lookup key opens a searchable list of docket codes whose hidden DocketCodeID column
        ' is the returned value.
        If e.KeyData = CourtKeys.DoLookup Then
          Using frmLook As New FENRIZA.DradaNo.frmLookup("", Nothing)
            frmLook.DataSource = Globals.DocketCodes
            Dim col1 As New FENRIZA.DradaNo.FENRIZAColumnInfo("DocketCode") : frmLook.LookupControl.GridColumns.Add(col1)
            Dim col2 As New FENRIZA.DradaNo.FENRIZAColumnInfo("DocketText") : frmLook.LookupControl.GridColumns.Add(col2)
            Dim col3 As New FENRIZA.DradaNo.FENRIZAColumnInfo("DocketCodeID") : col3.Hidden = True : col3.ShowOnSearch = False : frmLook.LookupControl.GridColumns.Add(col3)
            frmLook.LookupControl.ValueFieldName = "DocketCodeID"
            frmLook.LookupControl.ShowSearch = True
            If frmLook.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
              ' The change check must run before the ID is assigned, since afterwards the
              ' comparison would always be False.
              Dim bChanged As Boolean = DocketCodeChanged(CIntFromObj(frmLook.SelectedValue))
              CaseDocket.DocketCodeID = CIntFromObj(frmLook.SelectedValue)
              ' Setting the code text fires TextChanged, but the ID already matches, so that
              ' handler changes nothing.
              txtDocketCode.Text = Globals.DocketCodes(CaseDocket.DocketCodeID).DocketCode
              If bChanged Then
                ' The docket text is replaced only when the code really changed, so picking the
                ' same code again keeps edited text.
                txtDocketText.Text = Globals.DocketCodes(CaseDocket.DocketCodeID).DocketText
              End If
            End If
          End Using
        End If
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Sub

    Private Sub txtDocketCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDocketCode.TextChanged
      Try
        If mbLoading Then Exit Sub
        ' A typed code that matches a known code sets the ID and its default text on the docket,
        ' then moves focus to the text box.
        Dim oDocketCode As cDocketCode = Globals.DocketCodes.GetByDocketCode(txtDocketCode.Text)
        If oDocketCode IsNot Nothing Then
          If DocketCodeChanged(oDocketCode.DocketCodeID) Then
            CaseDocket.DocketCodeID = oDocketCode.DocketCodeID
            CaseDocket.DocketText = oDocketCode.DocketText
            txtDocketText.Focus()
          End If
        End If
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Sub

    Public Sub txtDocketText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDocketText.KeyDown
      Try
        ' Tab with an "@" in the text selects the next mark instead of leaving; without one, a box
        ' still accepting tabs is switched off and Tab is resent so focus moves on normally.
        Select Case e.KeyData
          Case System.Windows.Forms.Keys.Tab
            If txtDocketText.Text.Contains("@") Then
              SelectNextTarget()
              e.SuppressKeyPress = True ' Calling SendKeys method for tab() reraises KeyDown event and enters an infinite loop, so ensure key is suppressed
            Else
              If txtDocketText.AcceptsTab Then
                txtDocketText.AcceptsTab = False
                e.SuppressKeyPress = True ' Calling SendKeys method for tab() reraises KeyDown event and enters an infinite loop, so ensure key is suppressed
                SendKeys.Send(ControlChars.Tab)
              End If
            End If
          ' Down passes -1 and Up passes 1 to the parent list's row move.
          Case System.Windows.Forms.Keys.Down
            CType(ParentCollectionControl, ucCaseDockets).MoveSelectedRow(-1)
            e.Handled = True
          Case System.Windows.Forms.Keys.Up
            CType(ParentCollectionControl, ucCaseDockets).MoveSelectedRow(1)
            e.Handled = True
        End Select
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Sub
    ''' <summary>
    ''' Selects the first "@" in the text as a one-character selection and moves the mouse pointer
    ''' onto it; returns whether one was found, e.g. "Set @ on @" selects index 4.
    ''' </summary>
    Private Function SelectNextTarget() As Boolean
      Try
        SelectNextTarget = False
        Dim iIndex As Integer = txtDocketText.Text.IndexOf("@")
        If iIndex <= 0 Then iIndex = txtDocketText.Text.IndexOf("@")
        If iIndex >= 0 Then
          SelectNextTarget = True
          Dim oPoint As Point = txtDocketText.GetPositionFromCharIndex(iIndex)
          txtDocketText.SelectionStart = iIndex
          txtDocketText.SelectionLength = 1
          Cursor.Position = txtDocketText.PointToScreen(oPoint)
        End If
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Function

    Private Sub txtDocketText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDocketText.TextChanged
      Try
        SetNumberLinesOnDocketText()
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Sub

    ''' <summary>
    ''' Example: miNumberLines 1 and text wrapping to 3 lines gives iNewNumber 2, so the count
    ''' becomes 3 and the height grows by 26; fewer lines shrink it, and empty text leaves it
    ''' unchanged.
    ''' </summary>
    Private Sub SetNumberLinesOnDocketText()
      Try
        If txtDocketText.Text.Length = 0 Then Exit Sub
        Dim iNewNumber As Integer = txtDocketText.GetLineFromCharIndex(txtDocketText.Text.Length - 1) + 1 - miNumberLines
        If iNewNumber = 0 Then Exit Sub
        miNumberLines += iNewNumber
        Me.Height += iNewNumber * 13
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Sub


    ''' <summary>
    ''' Shared focus handler for the row and its child controls; it also starts row selection unless
    ''' a selection is already running.
    ''' </summary>
    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus, lblAutoDocket.GotFocus, dtpDocketDate.GotFocus, txtDocketText.GotFocus, txtDocketCode.GotFocus, lblImage.GotFocus
      Try
        msSelectedControlName = CType(sender, Control).Name
        If TypeOf sender Is TextBox AndAlso CType(sender, TextBox).Name = "txtDocketText" Then
          ' AcceptsTab stays on only when an "@" was found and selected, so Tab then goes to that
          ' mark.
          Dim oTextBox As TextBox = CType(sender, TextBox)
          ' Setting AcceptsTab of txtDocketText to false enables standard default tab behavior
          ' AcceptsTab needs to be true if txtDocketText has a @ in it
          oTextBox.AcceptsTab = True
          If SelectNextTarget() = False Then oTextBox.AcceptsTab = False
        End If
        If Not mbSelecting Then
          mbSelecting = True
          SelectRow(CType(sender, Control))
          mbSelecting = False
        End If
      Catch ex As Exception
        ShowError(ex, "")
      End Try
    End Sub
    ''' <summary>
    ''' Unlike the focus path, the flag is cleared in Finally, so it is reset even when selection
    ''' fails.
    ''' </summary>
    Private Sub Control_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick, lblAutoDocket.MouseClick, txtDocketText.MouseClick, txtDocketCode.MouseClick, lblImage.MouseClick, lblSelectEnd.MouseClick
      Try
        If mbSelecting = False Then
          mbSelecting = True
          SelectRow(CType(sender, Control))
        End If
      Catch ex As Exception
        ShowError(ex, "")
      Finally
        mbSelecting = False
      End Try
    End Sub
  End Class
